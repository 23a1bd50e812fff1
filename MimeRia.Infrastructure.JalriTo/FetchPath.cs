/*
 * Builds lists of table-link descriptions. A static property on FetchPath starts a chain with a
 * new list and the table name as its alias. Each navigation property on the nested relation types
 * appends one OrmLib Relation to that list and returns the relation type of the target table under
 * a longer alias. All, AllChildren and AllParents append several entries at once and return the
 * same object, so navigation can continue after them. The list is handed on by reference at every
 * step, so one expression writes into one list, in the order its properties are read. Nothing
 * removes or merges entries, so reading a property twice appends its entries twice.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System.ComponentModel;
	/// <summary>
	/// Entry point for building fetch paths: each static property starts a new chain of relations
	/// to load with a query. Chain members to walk further, for example
	/// FetchPath.MaterialList.MaterialListDetail.CutPiece.
	/// </summary>
	public partial class FetchPath
	{
		/// <summary>
		/// The private constructor keeps this class from being instantiated; it only holds static
		/// entry points.
		/// </summary>
		private FetchPath() {}
		/// <summary>
		/// Every entry property builds a new, empty ArrayList on each read, so two chains never
		/// share entries. The alias passed in is the table name itself, and every deeper alias is
		/// built from it.
		/// </summary>
		public static _.AppVersionRelation AppVersion
		{
			// This table has no linked tables, so this chain can hold only the root alias and
			// never gains entries.
			get{return new _.AppVersionRelation(new System.Collections.ArrayList(), "AppVersion");}
		}
		/// <summary>
		/// Starts a chain for ArchiCADSequence. Its relation type has no navigation properties, and
		/// its All, AllChildren and AllParents each return the object untouched, so the list
		/// created here stays empty however the chain continues.
		/// </summary>
		public static _.ArchiCADSequenceRelation ArchiCADSequence
		{
			get{return new _.ArchiCADSequenceRelation(new System.Collections.ArrayList(), "ArchiCADSequence");}
		}
		/// <summary>
		/// Starts a chain at the permissions map, which can step up to AuthorizationType or to
		/// Role. FetchPath.AuthorizationPermissionsMap.Role appends one entry with source alias
		/// "AuthorizationPermissionsMap" and target alias "AuthorizationPermissionsMap_Role5", then
		/// continues as a RoleRelation under that alias.
		/// </summary>
		public static _.AuthorizationPermissionsMapRelation AuthorizationPermissionsMap
		{
			get{return new _.AuthorizationPermissionsMapRelation(new System.Collections.ArrayList(), "AuthorizationPermissionsMap");}
		}
		/// <summary>
		/// Starts a chain at AuthorizationType, whose single navigation leads down to the map rows.
		/// FetchPath.AuthorizationType.AuthorizationPermissionsMap appends one entry with the flag
		/// false and continues under "AuthorizationType_Auth4".
		/// </summary>
		public static _.AuthorizationTypeRelation AuthorizationType
		{
			get{return new _.AuthorizationTypeRelation(new System.Collections.ArrayList(), "AuthorizationType");}
		}
		/// <summary>
		/// Entry for BatchedMaterialListDetail. From here, its parent MaterialListDetail and its
		/// parent WorkOrder can be added.
		/// </summary>
		public static _.BatchedMaterialListDetailRelation BatchedMaterialListDetail
		{
			// FetchPath.BatchedMaterialListDetail.All appends two entries with target aliases
			// "BatchedMaterialListDetail_Mate1" and "BatchedMaterialListDetail_Work3". Both keep
			// the bare root name as source alias, because All does not move the chain to another
			// table.
			get{return new _.BatchedMaterialListDetailRelation(new System.Collections.ArrayList(), "BatchedMaterialListDetail");}
		}
		/// <summary>
		/// Starts a chain at Cart. Its one link goes up to WorkOrder through WorkOrderID, so
		/// FetchPath.Cart.WorkOrder continues under "Cart_Work6", and the work order's own children
		/// and parent can be added from there.
		/// </summary>
		public static _.CartRelation Cart
		{
			get{return new _.CartRelation(new System.Collections.ArrayList(), "Cart");}
		}
		/// <summary>
		/// Entry for ConcreteJobToProcessAssignment. It links to ConcreteProcessToProcessAssignment
		/// in two ways, one per predecessor/successor column.
		/// </summary>
		public static _.ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
		{
			// FetchPath.ConcreteJobToProcessAssignment.AllParents appends three entries, targeting
			// "ConcreteJobToProcessAssignment_JobT16", "ConcreteJobToProcessAssignment_Proc17" and
			// "ConcreteJobToProcessAssignment_Proc18". AllChildren instead appends just the
			// predecessor and successor entries.
			get{return new _.ConcreteJobToProcessAssignmentRelation(new System.Collections.ArrayList(), "ConcreteJobToProcessAssignment");}
		}
		/// <summary>
		/// Starts a chain at ConcreteProcessToProcessAssignment. Both of its links lead back to
		/// ConcreteJobToProcessAssignment, one through PredecessorProcessID and one through
		/// SuccessorProcessID, and each has its own property and alias suffix.
		/// </summary>
		public static _.ConcreteProcessToProcessAssignmentRelation ConcreteProcessToProcessAssignment
		{
			get{return new _.ConcreteProcessToProcessAssignmentRelation(new System.Collections.ArrayList(), "ConcreteProcessToProcessAssignment");}
		}
		/// <summary>
		/// ConfigValidation has no navigation properties, and All, AllChildren and AllParents
		/// return the same object, so a chain started here never gains entries.
		/// </summary>
		public static _.ConfigValidationRelation ConfigValidation
		{
			get{return new _.ConfigValidationRelation(new System.Collections.ArrayList(), "ConfigValidation");}
		}
		/// <summary>
		/// Starts a chain at ContactInformation, whose one link goes up to User through UserID.
		/// FetchPath.ContactInformation.User continues under "ContactInformation_User9", and the
		/// five child links of User are reachable from that point.
		/// </summary>
		public static _.ContactInformationRelation ContactInformation
		{
			get{return new _.ContactInformationRelation(new System.Collections.ArrayList(), "ContactInformation");}
		}
		/// <summary>
		/// Starts a chain at CutOperation. It links up to MaterialListDetail under suffix
		/// "_Mate24"; the detail side names the same link "_CutO24" going down.
		/// </summary>
		public static _.CutOperationRelation CutOperation
		{
			get{return new _.CutOperationRelation(new System.Collections.ArrayList(), "CutOperation");}
		}
		/// <summary>
		/// CutOperationSeq offers no links: its three bulk properties return the object unchanged
		/// and it has no navigation properties.
		/// </summary>
		public static _.CutOperationSeqRelation CutOperationSeq
		{
			get{return new _.CutOperationSeqRelation(new System.Collections.ArrayList(), "CutOperationSeq");}
		}
		/// <summary>
		/// Starts a chain at CutPattern, which has one child link (CutPiece) and one parent link
		/// (TJProductItem). FetchPath.CutPattern.All therefore appends two entries, the first
		/// flagged false and the second flagged true.
		/// </summary>
		public static _.CutPatternRelation CutPattern
		{
			get{return new _.CutPatternRelation(new System.Collections.ArrayList(), "CutPattern");}
		}
		/// <summary>
		/// Starts a chain at CutPiece. When the same relation type is reached through other tables,
		/// its alias nests instead: FetchPath.MaterialList.MaterialListDetail.CutPiece appends two
		/// entries and ends under "MaterialList_Mate23_CutP12".
		/// </summary>
		public static _.CutPieceRelation CutPiece
		{
			get{return new _.CutPieceRelation(new System.Collections.ArrayList(), "CutPiece");}
		}
		/// <summary>
		/// CutType's relation type has no links, so the list of a chain started here stays empty.
		/// </summary>
		public static _.CutTypeRelation CutType
		{
			get{return new _.CutTypeRelation(new System.Collections.ArrayList(), "CutType");}
		}
		/// <summary>
		/// Starts a chain at DropStaging, which points up to TJProduct and to WorkOrder.
		/// FetchPath.DropStaging.TJProduct continues under "DropStaging_TJPr13" and
		/// FetchPath.DropStaging.WorkOrder under "DropStaging_Work14".
		/// </summary>
		public static _.DropStagingRelation DropStaging
		{
			get{return new _.DropStagingRelation(new System.Collections.ArrayList(), "DropStaging");}
		}
		/// <summary>
		/// GainReportXref offers no links; All, AllChildren and AllParents hand back the same
		/// object without touching the list.
		/// </summary>
		public static _.GainReportXrefRelation GainReportXref
		{
			get{return new _.GainReportXrefRelation(new System.Collections.ArrayList(), "GainReportXref");}
		}
		/// <summary>
		/// Starts a chain at InventoryStaging. Its one link goes up to ProductionRun under
		/// "_Prod15"; ProductionRunRelation names the same link "_Inve15" going down.
		/// </summary>
		public static _.InventoryStagingRelation InventoryStaging
		{
			get{return new _.InventoryStagingRelation(new System.Collections.ArrayList(), "InventoryStaging");}
		}
		/// <summary>
		/// Starts a chain at JobLocation, whose one link leads down to the job group location
		/// assignment rows. FetchPath.JobLocation.WorkflowJobGroupToJobLocationAssignment continues
		/// under "JobLocation_Work50".
		/// </summary>
		public static _.JobLocationRelation JobLocation
		{
			get{return new _.JobLocationRelation(new System.Collections.ArrayList(), "JobLocation");}
		}
		/// <summary>
		/// Starts a chain at JobToWorkflowAssignment. From here ConcreteJobToProcessAssignment is a
		/// child, while MaterialList (through JobID) and the two workflow job group assignment
		/// tables are parents.
		/// </summary>
		public static _.JobToWorkflowAssignmentRelation JobToWorkflowAssignment
		{
			get{return new _.JobToWorkflowAssignmentRelation(new System.Collections.ArrayList(), "JobToWorkflowAssignment");}
		}
		/// <summary>
		/// Location has no links in its relation type, so a chain rooted here holds no entries.
		/// </summary>
		public static _.LocationRelation Location
		{
			get{return new _.LocationRelation(new System.Collections.ArrayList(), "Location");}
		}
		/// <summary>
		/// Starts a chain at Lock. Its one link goes up to User: FetchPath.Lock.User continues
		/// under "Lock_User22", the same number that UserRelation uses for "_Lock22" going down.
		/// </summary>
		public static _.LockRelation Lock
		{
			get{return new _.LockRelation(new System.Collections.ArrayList(), "Lock");}
		}
		/// <summary>
		/// Starts a chain at MarkOperation, which points up to MaterialListDetail under suffix
		/// "_Mate25"; the detail side uses "_Mark25" for the same link.
		/// </summary>
		public static _.MarkOperationRelation MarkOperation
		{
			get{return new _.MarkOperationRelation(new System.Collections.ArrayList(), "MarkOperation");}
		}
		/// <summary>
		/// MarkOperationSeq adds no entries from any of its properties.
		/// </summary>
		public static _.MarkOperationSeqRelation MarkOperationSeq
		{
			get{return new _.MarkOperationSeqRelation(new System.Collections.ArrayList(), "MarkOperationSeq");}
		}
		/// <summary>
		/// MarkType adds no entries from any of its properties.
		/// </summary>
		public static _.MarkTypeRelation MarkType
		{
			get{return new _.MarkTypeRelation(new System.Collections.ArrayList(), "MarkType");}
		}
		/// <summary>
		/// Entry for MaterialList. Its children are JobToWorkflowAssignment and MaterialListDetail,
		/// and its parent is Site.
		/// </summary>
		public static _.MaterialListRelation MaterialList
		{
			// FetchPath.MaterialList.All appends three entries in this order:
			// JobToWorkflowAssignment under "MaterialList_JobT19", MaterialListDetail under
			// "MaterialList_Mate23", then Site under "MaterialList_Site41".
			get{return new _.MaterialListRelation(new System.Collections.ArrayList(), "MaterialList");}
		}
		/// <summary>
		/// Starts a chain at MaterialListDetail. FetchPath.MaterialListDetail.CutPiece continues
		/// under "MaterialListDetail_CutP12", while All read here appends five entries under the
		/// bare root alias.
		/// </summary>
		public static _.MaterialListDetailRelation MaterialListDetail
		{
			get{return new _.MaterialListDetailRelation(new System.Collections.ArrayList(), "MaterialListDetail");}
		}
		/// <summary>
		/// MaterialListDetailReport has no links, so this chain carries only its root alias.
		/// </summary>
		public static _.MaterialListDetailReportRelation MaterialListDetailReport
		{
			get{return new _.MaterialListDetailReportRelation(new System.Collections.ArrayList(), "MaterialListDetailReport");}
		}
		/// <summary>
		/// MaterialListDetailSeq has no links, so this chain carries only its root alias.
		/// </summary>
		public static _.MaterialListDetailSeqRelation MaterialListDetailSeq
		{
			get{return new _.MaterialListDetailSeqRelation(new System.Collections.ArrayList(), "MaterialListDetailSeq");}
		}
		/// <summary>
		/// MaterialListSeq has no links; reading All, AllChildren or AllParents leaves the list
		/// empty.
		/// </summary>
		public static _.MaterialListSeqRelation MaterialListSeq
		{
			get{return new _.MaterialListSeqRelation(new System.Collections.ArrayList(), "MaterialListSeq");}
		}
		/// <summary>
		/// Starts a chain at NonTJProduct, which links up to ProductGrouping; navigated from this
		/// root, the chain continues under "NonTJProduct_Prod37".
		/// </summary>
		public static _.NonTJProductRelation NonTJProduct
		{
			get{return new _.NonTJProductRelation(new System.Collections.ArrayList(), "NonTJProduct");}
		}
		/// <summary>
		/// NonTJProductItem has no links; its bulk properties return the object and add nothing.
		/// </summary>
		public static _.NonTJProductItemRelation NonTJProductItem
		{
			get{return new _.NonTJProductItemRelation(new System.Collections.ArrayList(), "NonTJProductItem");}
		}
		/// <summary>
		/// OutfeedOptimization has no links; its bulk properties return the object and add nothing.
		/// </summary>
		public static _.OutfeedOptimizationRelation OutfeedOptimization
		{
			get{return new _.OutfeedOptimizationRelation(new System.Collections.ArrayList(), "OutfeedOptimization");}
		}
		/// <summary>
		/// Starts a chain at PermissionGroup. FetchPath.PermissionGroup.AllChildren appends two
		/// entries, under "PermissionGroup_Perm27" and "PermissionGroup_User46", and AllParents
		/// appends the User link under "PermissionGroup_User26".
		/// </summary>
		public static _.PermissionGroupRelation PermissionGroup
		{
			get{return new _.PermissionGroupRelation(new System.Collections.ArrayList(), "PermissionGroup");}
		}
		/// <summary>
		/// Starts a chain at PermissionGroupRoleAssignment, which points up to PermissionGroup
		/// ("_Perm27") and to Role ("_Role28").
		/// </summary>
		public static _.PermissionGroupRoleAssignmentRelation PermissionGroupRoleAssignment
		{
			get{return new _.PermissionGroupRoleAssignmentRelation(new System.Collections.ArrayList(), "PermissionGroupRoleAssignment");}
		}
		/// <summary>
		/// Starts a chain at Precision. Its one navigation leads down to TJProductItem, so
		/// FetchPath.Precision.TJProductItem continues under "Precision_TJPr29".
		/// </summary>
		public static _.PrecisionRelation Precision
		{
			get{return new _.PrecisionRelation(new System.Collections.ArrayList(), "Precision");}
		}
		/// <summary>
		/// Starts a chain at Process, whose one link leads down to ProcessGroupToProcessAssignment
		/// under "Process_Proc31".
		/// </summary>
		public static _.ProcessRelation Process
		{
			get{return new _.ProcessRelation(new System.Collections.ArrayList(), "Process");}
		}
		/// <summary>
		/// Starts a chain at ProcessGroup, whose one link leads down to
		/// ProcessGroupToProcessAssignment under "ProcessGroup_Proc32".
		/// </summary>
		public static _.ProcessGroupRelation ProcessGroup
		{
			get{return new _.ProcessGroupRelation(new System.Collections.ArrayList(), "ProcessGroup");}
		}
		/// <summary>
		/// Starts a chain at ProcessGroupToProcessAssignment. It has one child link
		/// (ProcessToWorkflowAssignment) and two parents (Process and ProcessGroup), so All read
		/// here appends three entries.
		/// </summary>
		public static _.ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
		{
			get{return new _.ProcessGroupToProcessAssignmentRelation(new System.Collections.ArrayList(), "ProcessGroupToProcessAssignment");}
		}
		/// <summary>
		/// Starts a chain at ProcessStatus. Its two links are both child links, through
		/// JobProcessStatusID and through StartingProcessStatusID, so AllParents read here adds
		/// nothing.
		/// </summary>
		public static _.ProcessStatusRelation ProcessStatus
		{
			get{return new _.ProcessStatusRelation(new System.Collections.ArrayList(), "ProcessStatus");}
		}
		/// <summary>
		/// Starts a chain at ProcessToProcessAssignment. Both of its links lead up to
		/// ProcessToWorkflowAssignment, told apart by column: "_Proc30" for PredecessorProcessID
		/// and "_Proc42" for SuccessorProcessID.
		/// </summary>
		public static _.ProcessToProcessAssignmentRelation ProcessToProcessAssignment
		{
			get{return new _.ProcessToProcessAssignmentRelation(new System.Collections.ArrayList(), "ProcessToProcessAssignment");}
		}
		/// <summary>
		/// Starts a chain at ProcessToWorkflowAssignment. Reading All here appends six entries,
		/// three children and three parents, each with "ProcessToWorkflowAssignment" as its source
		/// alias.
		/// </summary>
		public static _.ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
		{
			get{return new _.ProcessToWorkflowAssignmentRelation(new System.Collections.ArrayList(), "ProcessToWorkflowAssignment");}
		}
		/// <summary>
		/// Starts a chain at ProductConsiderList, whose one link goes up to TJProduct;
		/// FetchPath.ProductConsiderList.TJProduct continues under "ProductConsiderList_TJPr36".
		/// </summary>
		public static _.ProductConsiderListRelation ProductConsiderList
		{
			get{return new _.ProductConsiderListRelation(new System.Collections.ArrayList(), "ProductConsiderList");}
		}
		/// <summary>
		/// Starts a chain at ProductGrouping. Its two links go down, to NonTJProduct ("_NonT37")
		/// and to TJProduct ("_TJPr38"), so it has no parents to add.
		/// </summary>
		public static _.ProductGroupingRelation ProductGrouping
		{
			get{return new _.ProductGroupingRelation(new System.Collections.ArrayList(), "ProductGrouping");}
		}
		/// <summary>
		/// Starts a chain at ProductionRun, whose links lead down to WorkOrder ("_Work2") and
		/// InventoryStaging ("_Inve15").
		/// </summary>
		public static _.ProductionRunRelation ProductionRun
		{
			get{return new _.ProductionRunRelation(new System.Collections.ArrayList(), "ProductionRun");}
		}
		/// <summary>
		/// ProductionRunSeq has no links; its bulk properties return the object and add nothing.
		/// </summary>
		public static _.ProductionRunSeqRelation ProductionRunSeq
		{
			get{return new _.ProductionRunSeqRelation(new System.Collections.ArrayList(), "ProductionRunSeq");}
		}
		/// <summary>
		/// ProductSeries has no links; its bulk properties return the object and add nothing.
		/// </summary>
		public static _.ProductSeriesRelation ProductSeries
		{
			get{return new _.ProductSeriesRelation(new System.Collections.ArrayList(), "ProductSeries");}
		}
		/// <summary>
		/// Starts a chain at Project. Site is its child through ProjectID, and ProjectGrouping is
		/// its parent through the Uid column present on both tables.
		/// </summary>
		public static _.ProjectRelation Project
		{
			get{return new _.ProjectRelation(new System.Collections.ArrayList(), "Project");}
		}
		/// <summary>
		/// Starts a chain at ProjectGrouping, whose one link leads down to Project through Uid;
		/// FetchPath.ProjectGrouping.Project continues under "ProjectGrouping_Proj40".
		/// </summary>
		public static _.ProjectGroupingRelation ProjectGrouping
		{
			get{return new _.ProjectGroupingRelation(new System.Collections.ArrayList(), "ProjectGrouping");}
		}
		/// <summary>
		/// ProjectGroupingSeq has no links, so the chain keeps an empty list.
		/// </summary>
		public static _.ProjectGroupingSeqRelation ProjectGroupingSeq
		{
			get{return new _.ProjectGroupingSeqRelation(new System.Collections.ArrayList(), "ProjectGroupingSeq");}
		}
		/// <summary>
		/// ProjectSeq has no links, so the chain keeps an empty list.
		/// </summary>
		public static _.ProjectSeqRelation ProjectSeq
		{
			get{return new _.ProjectSeqRelation(new System.Collections.ArrayList(), "ProjectSeq");}
		}
		/// <summary>
		/// Starts a chain at Role. Each of its three links is a child link, so
		/// FetchPath.Role.AllParents adds nothing and FetchPath.Role.All adds three entries flagged
		/// false.
		/// </summary>
		public static _.RoleRelation Role
		{
			get{return new _.RoleRelation(new System.Collections.ArrayList(), "Role");}
		}
		/// <summary>
		/// SessionSeq has no links; a chain rooted here stays empty.
		/// </summary>
		public static _.SessionSeqRelation SessionSeq
		{
			get{return new _.SessionSeqRelation(new System.Collections.ArrayList(), "SessionSeq");}
		}
		/// <summary>
		/// Starts a chain at Site, which sits between Project above and MaterialList below.
		/// FetchPath.Site.MaterialList.MaterialListDetail walks down two levels, ending under
		/// "Site_Mate41_Mate23" with two entries.
		/// </summary>
		public static _.SiteRelation Site
		{
			get{return new _.SiteRelation(new System.Collections.ArrayList(), "Site");}
		}
		/// <summary>
		/// SiteSeq has no links; a chain rooted here stays empty.
		/// </summary>
		public static _.SiteSeqRelation SiteSeq
		{
			get{return new _.SiteSeqRelation(new System.Collections.ArrayList(), "SiteSeq");}
		}
		/// <summary>
		/// State has no links; a chain rooted here stays empty.
		/// </summary>
		public static _.StateRelation State
		{
			get{return new _.StateRelation(new System.Collections.ArrayList(), "State");}
		}
		/// <summary>
		/// Status has no links; a chain rooted here stays empty.
		/// </summary>
		public static _.StatusRelation Status
		{
			get{return new _.StatusRelation(new System.Collections.ArrayList(), "Status");}
		}
		/// <summary>
		/// Entry for TJProduct. This table refers to itself through RootProductID, so chains from
		/// here can go up or down that link.
		/// </summary>
		public static _.TJProductRelation TJProduct
		{
			// FetchPath.TJProduct.ParentRelationTJProduct continues under "TJProduct_Pare43", and
			// FetchPath.TJProduct.ChildRelationTJProduct under "TJProduct_Chil43". Both entries
			// name TJProduct as both tables and differ only in flag and alias.
			get{return new _.TJProductRelation(new System.Collections.ArrayList(), "TJProduct");}
		}
		/// <summary>
		/// Starts a chain at TJProductItem, with one child (CutPattern) and three parents
		/// (Precision, TJProduct and UnitOfMeasure).
		/// </summary>
		public static _.TJProductItemRelation TJProductItem
		{
			get{return new _.TJProductItemRelation(new System.Collections.ArrayList(), "TJProductItem");}
		}
		/// <summary>
		/// Starts a chain at UnitOfMeasure, whose one link leads down to TJProductItem under
		/// "UnitOfMeasure_TJPr45".
		/// </summary>
		public static _.UnitOfMeasureRelation UnitOfMeasure
		{
			get{return new _.UnitOfMeasureRelation(new System.Collections.ArrayList(), "UnitOfMeasure");}
		}
		/// <summary>
		/// Starts a chain at User. Each link of User goes down, so FetchPath.User.All and
		/// FetchPath.User.AllChildren append the same five entries in the same order.
		/// </summary>
		public static _.UserRelation User
		{
			get{return new _.UserRelation(new System.Collections.ArrayList(), "User");}
		}
		/// <summary>
		/// Starts a chain at UserPermissionGroupAssignment, which points up to PermissionGroup
		/// ("_Perm46") and to User ("_User47").
		/// </summary>
		public static _.UserPermissionGroupAssignmentRelation UserPermissionGroupAssignment
		{
			get{return new _.UserPermissionGroupAssignmentRelation(new System.Collections.ArrayList(), "UserPermissionGroupAssignment");}
		}
		/// <summary>
		/// Starts a chain at UserRoleAssignment, which points up to Role ("_Role48") and to User
		/// ("_User49").
		/// </summary>
		public static _.UserRoleAssignmentRelation UserRoleAssignment
		{
			get{return new _.UserRoleAssignmentRelation(new System.Collections.ArrayList(), "UserRoleAssignment");}
		}
		/// <summary>
		/// Starts a chain at Workflow, with child links to ProcessToWorkflowAssignment ("_Proc35")
		/// and to WorkflowJobGroupToWorkflowJobTypeAssignment ("_Work54").
		/// </summary>
		public static _.WorkflowRelation Workflow
		{
			get{return new _.WorkflowRelation(new System.Collections.ArrayList(), "Workflow");}
		}
		/// <summary>
		/// Starts a chain at WorkflowJobGroup, with child links to its two assignment tables under
		/// "_Work51" and "_Work52".
		/// </summary>
		public static _.WorkflowJobGroupRelation WorkflowJobGroup
		{
			get{return new _.WorkflowJobGroupRelation(new System.Collections.ArrayList(), "WorkflowJobGroup");}
		}
		/// <summary>
		/// Starts a chain at WorkflowJobGroupToJobLocationAssignment, which has one child
		/// (JobToWorkflowAssignment, "_JobT20") and two parents (JobLocation, "_JobL50", and
		/// WorkflowJobGroup, "_Work51").
		/// </summary>
		public static _.WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
		{
			get{return new _.WorkflowJobGroupToJobLocationAssignmentRelation(new System.Collections.ArrayList(), "WorkflowJobGroupToJobLocationAssignment");}
		}
		/// <summary>
		/// Starts a chain at WorkflowJobGroupToWorkflowJobTypeAssignment, which has one child and
		/// three parents; All read here appends four entries.
		/// </summary>
		public static _.WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
		{
			get{return new _.WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(new System.Collections.ArrayList(), "WorkflowJobGroupToWorkflowJobTypeAssignment");}
		}
		/// <summary>
		/// Starts a chain at WorkflowJobType, whose one link leads down to the job type assignment
		/// table under "WorkflowJobType_Work53".
		/// </summary>
		public static _.WorkflowJobTypeRelation WorkflowJobType
		{
			get{return new _.WorkflowJobTypeRelation(new System.Collections.ArrayList(), "WorkflowJobType");}
		}
		/// <summary>
		/// Starts a chain at WorkOrder, with three children (BatchedMaterialListDetail, Cart,
		/// DropStaging) and one parent (ProductionRun).
		/// </summary>
		public static _.WorkOrderRelation WorkOrder
		{
			get{return new _.WorkOrderRelation(new System.Collections.ArrayList(), "WorkOrder");}
		}
		/// <summary>
		/// WorkOrderSeq has no links; a chain rooted here keeps an empty list.
		/// </summary>
		public static _.WorkOrderSeqRelation WorkOrderSeq
		{
			get{return new _.WorkOrderSeqRelation(new System.Collections.ArrayList(), "WorkOrderSeq");}
		}
		/// <summary>
		/// EditorBrowsable(Never) hides the nested relation types from IntelliSense. Callers reach
		/// them through the FetchPath properties instead of naming them.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public partial class _
		{
			/// <summary>
			/// Private constructor: the nested class is only a container for the relation types.
			/// </summary>
			private _(){}
			/// <summary>
			/// Each relation type shares one pattern. It holds the chain's shared list and its own
			/// alias. Its navigation properties append a Relation to that list and hand back the
			/// next type with a longer alias. All, AllChildren and AllParents append in place and
			/// return this.
			/// </summary>
			public partial class AppVersionRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor is internal, so only FetchPath and the sibling relation types
				/// create instances. The list is stored by reference, and that is how every step of
				/// one chain appends to the same list.
				/// </summary>
				internal AppVersionRelation(System.Collections.ArrayList relationList, string alias)
				{
					// FetchPath.AppVersion constructs this with a new list and the alias
					// "AppVersion". No property of this type appends, so that list stays empty for
					// the life of the chain.
					this.RelationList = relationList;
					// OrmAlias becomes the source alias of each entry an object appends, so it has
					// to match the target alias of the step that produced the object; a root
					// passes the bare table name.
					this.OrmAlias = alias;
				}
				/// <summary>
				/// This type has no linked tables, so All, AllChildren and AllParents all return
				/// the relation unchanged and add nothing.
				/// </summary>
				public AppVersionRelation All
				{
					// Returning this rather than a new object keeps the chain on the same alias,
					// so FetchPath.AppVersion.All.AllParents is still rooted at "AppVersion".
					get{return this;}
				}
				public AppVersionRelation AllChildren
				{
					get{return this;}
				}
				public AppVersionRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class ArchiCADSequenceRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor just stores its two arguments; an object made by
				/// FetchPath.ArchiCADSequence carries the alias "ArchiCADSequence" and an empty
				/// list.
				/// </summary>
				internal ArchiCADSequenceRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All, AllChildren and AllParents here each return this, so any mix of them is
				/// allowed and changes nothing.
				/// </summary>
				public ArchiCADSequenceRelation All
				{
					get{return this;}
				}
				public ArchiCADSequenceRelation AllChildren
				{
					get{return this;}
				}
				public ArchiCADSequenceRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class AuthorizationPermissionsMapRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects of this type come from FetchPath.AuthorizationPermissionsMap with the
				/// bare table name, or from RoleRelation and AuthorizationTypeRelation with an
				/// extended alias such as "Role_Auth5" or "AuthorizationType_Auth4".
				/// </summary>
				internal AuthorizationPermissionsMapRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All adds both parent links, the same entries AllParents adds, because this table
				/// has no child links. Every property read appends again; reading All twice appends
				/// each entry twice, and nothing here removes duplicates.
				/// </summary>
				public AuthorizationPermissionsMapRelation All
				{
					get
					{
						// The Relation arguments, in the order they appear everywhere in this
						// file, are: referenced table and key, table holding the foreign key and
						// its column, this step's alias, and the target's alias. The last flag is
						// true on every step going from the foreign-key table to the table it
						// points at, and false going the other way.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("AuthorizationType","AuthorizationTypeID","AuthorizationPermissionsMap","AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", true));
						// The alias suffix is an underscore, the first four letters of the target
						// table and a number. The same number names one link from both ends. Here
						// "_Role5" matches "_Auth5" on RoleRelation.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","AuthorizationPermissionsMap","RoleID", OrmAlias, OrmAlias + "_Role5", true));
						// Returning this keeps the source alias at the map table, so a following
						// navigation such as .Role adds its join from the same place All did.
						return this;
					}
				}
				/// <summary>
				/// No other table points at AuthorizationPermissionsMap, so there are no children
				/// to add.
				/// </summary>
				public AuthorizationPermissionsMapRelation AllChildren
				{
					get{return this;}
				}
				/// <summary>
				/// AllParents appends the same two entries as All, in the same order, so reading
				/// both on one object puts each entry in the list twice.
				/// </summary>
				public AuthorizationPermissionsMapRelation AllParents
				{
					get
					{
						// Both entries use OrmAlias as their source, so the AuthorizationType and
						// Role joins both hang off the map table and not off each other.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("AuthorizationType","AuthorizationTypeID","AuthorizationPermissionsMap","AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","AuthorizationPermissionsMap","RoleID", OrmAlias, OrmAlias + "_Role5", true));
						return this;
					}
				}
				/// <summary>
				/// Navigating appends the link and returns a relation rooted at the new alias, so
				/// later steps join from that table. Example:
				/// FetchPath.AuthorizationPermissionsMap.AuthorizationType gives the alias
				/// "AuthorizationPermissionsMap_Auth4".
				/// </summary>
				public AuthorizationTypeRelation AuthorizationType
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("AuthorizationType","AuthorizationTypeID","AuthorizationPermissionsMap","AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", true));
						// The alias returned must equal the target alias in the Relation just
						// added, or the next step would join from an alias that the list never
						// introduced.
						return new AuthorizationTypeRelation(RelationList, OrmAlias + "_Auth4");
					}
				}
				/// <summary>
				/// Going up to Role under "_Role5". From there RoleRelation can step down again to
				/// other children, for example UserRoleAssignment under an alias such as
				/// "AuthorizationPermissionsMap_Role5_User48".
				/// </summary>
				public RoleRelation Role
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","AuthorizationPermissionsMap","RoleID", OrmAlias, OrmAlias + "_Role5", true));
						// The returned object carries the same list. If a caller keeps the
						// original object and reads another navigation on it, the new entry
						// becomes a sibling branch from the map table, not a deeper step.
						return new RoleRelation(RelationList, OrmAlias + "_Role5");
					}
				}
			}
			public partial class AuthorizationTypeRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.AuthorizationType with the table name, or from
				/// AuthorizationPermissionsMapRelation.AuthorizationType with an alias ending
				/// "_Auth4".
				/// </summary>
				internal AuthorizationTypeRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public AuthorizationTypeRelation All
				{
					get
					{
						// This is the same link as on AuthorizationPermissionsMapRelation, but
						// read from the other end. The flag is false because this step goes from
						// the referenced table to the rows that point at it.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("AuthorizationType","AuthorizationTypeID","AuthorizationPermissionsMap","AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", false));
						return this;
					}
				}
				/// <summary>
				/// AllChildren matches All entry for entry, because AuthorizationType has a child
				/// link and no parent link here.
				/// </summary>
				public AuthorizationTypeRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("AuthorizationType","AuthorizationTypeID","AuthorizationPermissionsMap","AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", false));
						return this;
					}
				}
				/// <summary>
				/// Nothing is referenced by AuthorizationType here, so the parent set is empty and
				/// the object comes back unchanged.
				/// </summary>
				public AuthorizationTypeRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Navigating to the child table: a single AuthorizationType can have several map
				/// rows.
				/// </summary>
				public AuthorizationPermissionsMapRelation AuthorizationPermissionsMap
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("AuthorizationType","AuthorizationTypeID","AuthorizationPermissionsMap","AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", false));
						// A round trip such as
						// FetchPath.AuthorizationPermissionsMap.AuthorizationType.AuthorizationPermissionsMap
						// leaves two entries in the list and ends under
						// "AuthorizationPermissionsMap_Auth4_Auth4", which is a second join of the
						// map table.
						return new AuthorizationPermissionsMapRelation(RelationList, OrmAlias + "_Auth4");
					}
				}
			}
			public partial class BatchedMaterialListDetailRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.BatchedMaterialListDetail, from
				/// MaterialListDetailRelation under "_Batc1", or from WorkOrderRelation under
				/// "_Batc3".
				/// </summary>
				internal BatchedMaterialListDetailRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Both entries point at parents. MaterialListDetail and WorkOrder are each
				/// referenced by a column on BatchedMaterialListDetail.
				/// </summary>
				public BatchedMaterialListDetailRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","BatchedMaterialListDetail","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate1", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","BatchedMaterialListDetail","WorkOrderID", OrmAlias, OrmAlias + "_Work3", true));
						return this;
					}
				}
				/// <summary>
				/// BatchedMaterialListDetail has no child links among these relation types, so
				/// AllChildren returns the object unchanged.
				/// </summary>
				public BatchedMaterialListDetailRelation AllChildren
				{
					get{return this;}
				}
				/// <summary>
				/// AllParents appends the same two parent entries as All. A chain that reads All
				/// and then AllParents holds four entries, two per link.
				/// </summary>
				public BatchedMaterialListDetailRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","BatchedMaterialListDetail","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate1", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","BatchedMaterialListDetail","WorkOrderID", OrmAlias, OrmAlias + "_Work3", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the detail that this batched row refers to, under the alias suffix
				/// "_Mate1". MaterialListDetailRelation uses "_Batc1" for the same link going down.
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","BatchedMaterialListDetail","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate1", true));
						return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate1");
					}
				}
				/// <summary>
				/// Going up to the work order under "_Work3"; WorkOrderRelation names this link
				/// "_Batc3" in the downward direction.
				/// </summary>
				public WorkOrderRelation WorkOrder
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","BatchedMaterialListDetail","WorkOrderID", OrmAlias, OrmAlias + "_Work3", true));
						// For example, FetchPath.WorkOrder.BatchedMaterialListDetail.WorkOrder
						// ends under "WorkOrder_Batc3_Work3" after appending one downward and one
						// upward entry.
						return new WorkOrderRelation(RelationList, OrmAlias + "_Work3");
					}
				}
			}
			public partial class CartRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Cart or from WorkOrderRelation.Cart, which passes an
				/// alias ending "_Cart6".
				/// </summary>
				internal CartRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All appends one entry because Cart's one link is its WorkOrder parent; it is the
				/// same entry that AllParents appends.
				/// </summary>
				public CartRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","Cart","WorkOrderID", OrmAlias, OrmAlias + "_Work6", true));
						return this;
					}
				}
				/// <summary>
				/// Cart has no child links here, so AllChildren returns the object and the list is
				/// unchanged.
				/// </summary>
				public CartRelation AllChildren
				{
					get{return this;}
				}
				public CartRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","Cart","WorkOrderID", OrmAlias, OrmAlias + "_Work6", true));
						return this;
					}
				}
				/// <summary>
				/// Reading All and then WorkOrder, as in FetchPath.Cart.All.WorkOrder, appends the
				/// "_Work6" entry twice with identical aliases: All stays on "Cart", and WorkOrder
				/// adds the same link again.
				/// </summary>
				public WorkOrderRelation WorkOrder
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","Cart","WorkOrderID", OrmAlias, OrmAlias + "_Work6", true));
						// The returned WorkOrderRelation shares the list, so
						// FetchPath.Cart.WorkOrder.ProductionRun continues under
						// "Cart_Work6_Prod2".
						return new WorkOrderRelation(RelationList, OrmAlias + "_Work6");
					}
				}
			}
			public partial class ConcreteJobToProcessAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ConcreteJobToProcessAssignment, or by navigation
				/// from ConcreteProcessToProcessAssignment ("_Conc7" or "_Conc8"),
				/// JobToWorkflowAssignment ("_Conc16"), ProcessStatus ("_Conc17") or
				/// ProcessToWorkflowAssignment ("_Conc18").
				/// </summary>
				internal ConcreteJobToProcessAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All combines the two child links through the predecessor and successor columns
				/// with three parent links. Order matters only as list order; each entry carries
				/// both aliases it needs.
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation All
				{
					get
					{
						// The two child links join the same pair of tables on different columns.
						// They have distinct aliases ("_Conc7" and "_Conc8") so both can appear in
						// one query without clashing.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", false));
						// The predecessor entry comes before the successor entry here and in
						// AllChildren, so both properties produce the same list order.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment","JobToWorkflowAssignmentID","ConcreteJobToProcessAssignment","JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_JobT16", true));
						// The column on this table is JobProcessStatusID, not ProcessStatusID. The
						// names differ, so the key pair has to be spelled out per side.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ConcreteJobToProcessAssignment","JobProcessStatusID", OrmAlias, OrmAlias + "_Proc17", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ConcreteJobToProcessAssignment","ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Proc18", true));
						return this;
					}
				}
				/// <summary>
				/// The two entries share the referenced table, the foreign-key table and the alias
				/// root; they differ only in the column (PredecessorProcessID or
				/// SuccessorProcessID) and the suffix.
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", false));
						return this;
					}
				}
				/// <summary>
				/// Three parent entries: JobToWorkflowAssignment, ProcessStatus through
				/// JobProcessStatusID, and ProcessToWorkflowAssignment. These are the same three
				/// that All appends after its two children.
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment","JobToWorkflowAssignmentID","ConcreteJobToProcessAssignment","JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_JobT16", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ConcreteJobToProcessAssignment","JobProcessStatusID", OrmAlias, OrmAlias + "_Proc17", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ConcreteJobToProcessAssignment","ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Proc18", true));
						return this;
					}
				}
				/// <summary>
				/// This property is named by the column it joins through, because two properties
				/// lead to the same type. The _by_SuccessorProcessID property uses the other column
				/// and alias.
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation ConcreteProcessToProcessAssignment_by_PredecessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", false));
						return new ConcreteProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc7");
					}
				}
				/// <summary>
				/// Mirrors the predecessor property using SuccessorProcessID and suffix "_Conc8";
				/// from FetchPath.ConcreteJobToProcessAssignment it continues under
				/// "ConcreteJobToProcessAssignment_Conc8".
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation ConcreteProcessToProcessAssignment_by_SuccessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", false));
						return new ConcreteProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc8");
					}
				}
				/// <summary>
				/// Going up to the job's workflow assignment under "_JobT16";
				/// JobToWorkflowAssignmentRelation names the link "_Conc16" going down.
				/// </summary>
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment","JobToWorkflowAssignmentID","ConcreteJobToProcessAssignment","JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_JobT16", true));
						return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT16");
					}
				}
				/// <summary>
				/// Going up to the status through JobProcessStatusID; ProcessStatusRelation uses
				/// "_Conc17" for the same pairing going down.
				/// </summary>
				public ProcessStatusRelation ProcessStatus
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ConcreteJobToProcessAssignment","JobProcessStatusID", OrmAlias, OrmAlias + "_Proc17", true));
						return new ProcessStatusRelation(RelationList, OrmAlias + "_Proc17");
					}
				}
				/// <summary>
				/// Going up to the process workflow assignment under "_Proc18";
				/// ProcessToWorkflowAssignmentRelation uses "_Conc18" going down.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ConcreteJobToProcessAssignment","ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Proc18", true));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc18");
					}
				}
			}
			public partial class ConcreteProcessToProcessAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ConcreteProcessToProcessAssignment, or from the two
				/// _by_ properties of ConcreteJobToProcessAssignmentRelation, which pass aliases
				/// ending "_Conc7" or "_Conc8".
				/// </summary>
				internal ConcreteProcessToProcessAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Read from this end, both links to ConcreteJobToProcessAssignment are parent
				/// links. So All and AllParents add the same two entries, with the flag set to
				/// true.
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", true));
						return this;
					}
				}
				/// <summary>
				/// This type has no child links, so AllChildren returns the object and appends
				/// nothing.
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation AllChildren
				{
					get{return this;}
				}
				/// <summary>
				/// AllParents appends the same two entries as All; each property read appends its
				/// own copies.
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", true));
						return this;
					}
				}
				/// <summary>
				/// Going back up through the predecessor column reuses alias suffix "_Conc7". So
				/// FetchPath.ConcreteProcessToProcessAssignment.ConcreteJobToProcessAssignment_by_PredecessorProcessID
				/// gives "ConcreteProcessToProcessAssignment_Conc7".
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment_by_PredecessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", true));
						return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc7");
					}
				}
				/// <summary>
				/// Follows the successor column back up under "_Conc8".
				/// FetchPath.ConcreteJobToProcessAssignment.ConcreteProcessToProcessAssignment_by_SuccessorProcessID.ConcreteJobToProcessAssignment_by_SuccessorProcessID
				/// ends under "ConcreteJobToProcessAssignment_Conc8_Conc8".
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment_by_SuccessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ConcreteJobToProcessAssignment","ConcreteJobToProcessAssignmentID ","ConcreteProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", true));
						return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc8");
					}
				}
			}
			public partial class ConfigValidationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores the list and the alias; no property of this type reads or
				/// changes the list afterwards.
				/// </summary>
				internal ConfigValidationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public ConfigValidationRelation All
				{
					get{return this;}
				}
				public ConfigValidationRelation AllChildren
				{
					get{return this;}
				}
				public ConfigValidationRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class ContactInformationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ContactInformation, or from
				/// UserRelation.ContactInformation with an alias ending "_Cont9".
				/// </summary>
				internal ContactInformationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// ContactInformation has one parent link and no children, so All and AllParents
				/// append the same single entry.
				/// </summary>
				public ContactInformationRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","ContactInformation","UserID", OrmAlias, OrmAlias + "_User9", true));
						return this;
					}
				}
				/// <summary>
				/// There are no child links here, so the list is left as it is.
				/// </summary>
				public ContactInformationRelation AllChildren
				{
					get{return this;}
				}
				public ContactInformationRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","ContactInformation","UserID", OrmAlias, OrmAlias + "_User9", true));
						return this;
					}
				}
				/// <summary>
				/// FetchPath.User.ContactInformation.User returns to User under "User_Cont9_User9",
				/// adding a second User join rather than reusing the root.
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","ContactInformation","UserID", OrmAlias, OrmAlias + "_User9", true));
						return new UserRelation(RelationList, OrmAlias + "_User9");
					}
				}
			}
			public partial class CutOperationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.CutOperation or from
				/// MaterialListDetailRelation.CutOperation, which passes an alias ending "_CutO24".
				/// </summary>
				internal CutOperationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one parent link and no children, All appends the MaterialListDetail entry
				/// and nothing else.
				/// </summary>
				public CutOperationRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate24", true));
						return this;
					}
				}
				public CutOperationRelation AllChildren
				{
					get{return this;}
				}
				public CutOperationRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate24", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the detail under "_Mate24". The returned MaterialListDetailRelation
				/// can then fan out to its other child tables, for example
				/// "CutOperation_Mate24_Mark25" for MarkOperation.
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate24", true));
						return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate24");
					}
				}
			}
			public partial class CutOperationSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments and does nothing more; none of the
				/// properties here touch RelationList.
				/// </summary>
				internal CutOperationSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public CutOperationSeqRelation All
				{
					get{return this;}
				}
				public CutOperationSeqRelation AllChildren
				{
					get{return this;}
				}
				public CutOperationSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class CutPatternRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.CutPattern, from CutPieceRelation.CutPattern
				/// ("_CutP11"), or from TJProductItemRelation.CutPattern ("_CutP10").
				/// </summary>
				internal CutPatternRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// CutPattern sits in the middle: CutPiece rows point at it, and it points at
				/// TJProductItem through ProductItemID.
				/// </summary>
				public CutPatternRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("CutPattern","CutPatternID","CutPiece","CutPatternID", OrmAlias, OrmAlias + "_CutP11", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID","CutPattern","ProductItemID", OrmAlias, OrmAlias + "_TJPr10", true));
						return this;
					}
				}
				/// <summary>
				/// The child entry pairs CutPattern.CutPatternID with CutPiece.CutPatternID. It is
				/// flagged false because the step goes from the referenced table to the rows that
				/// point at it.
				/// </summary>
				public CutPatternRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("CutPattern","CutPatternID","CutPiece","CutPatternID", OrmAlias, OrmAlias + "_CutP11", false));
						return this;
					}
				}
				/// <summary>
				/// The parent entry pairs TJProductItem.ProductItemID with CutPattern.ProductItemID
				/// and is flagged true.
				/// </summary>
				public CutPatternRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID","CutPattern","ProductItemID", OrmAlias, OrmAlias + "_TJPr10", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to the cut pieces under "_CutP11"; FetchPath.CutPattern.CutPiece
				/// continues under "CutPattern_CutP11".
				/// </summary>
				public CutPieceRelation CutPiece
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("CutPattern","CutPatternID","CutPiece","CutPatternID", OrmAlias, OrmAlias + "_CutP11", false));
						return new CutPieceRelation(RelationList, OrmAlias + "_CutP11");
					}
				}
				/// <summary>
				/// Going up to the product item under "_TJPr10"; TJProductItemRelation uses
				/// "_CutP10" for the same link going down.
				/// </summary>
				public TJProductItemRelation TJProductItem
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID","CutPattern","ProductItemID", OrmAlias, OrmAlias + "_TJPr10", true));
						return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr10");
					}
				}
			}
			/// <summary>
			/// CutPiece has two parents: the pattern it belongs to and the material list detail it
			/// is cut for.
			/// </summary>
			public partial class CutPieceRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.CutPiece, from CutPatternRelation.CutPiece
				/// ("_CutP11"), or from MaterialListDetailRelation.CutPiece ("_CutP12").
				/// </summary>
				internal CutPieceRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All appends both parent entries, CutPattern first and MaterialListDetail second,
				/// which is the same list AllParents appends.
				/// </summary>
				public CutPieceRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("CutPattern","CutPatternID","CutPiece","CutPatternID", OrmAlias, OrmAlias + "_CutP11", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutPiece","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate12", true));
						return this;
					}
				}
				/// <summary>
				/// CutPiece has no child links here, so the list is not changed.
				/// </summary>
				public CutPieceRelation AllChildren
				{
					get{return this;}
				}
				public CutPieceRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("CutPattern","CutPatternID","CutPiece","CutPatternID", OrmAlias, OrmAlias + "_CutP11", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutPiece","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate12", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the pattern under "_CutP11". CutPatternRelation uses the same suffix
				/// going down, because both target names start with the same four letters.
				/// </summary>
				public CutPatternRelation CutPattern
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("CutPattern","CutPatternID","CutPiece","CutPatternID", OrmAlias, OrmAlias + "_CutP11", true));
						return new CutPatternRelation(RelationList, OrmAlias + "_CutP11");
					}
				}
				/// <summary>
				/// Going up to the detail under "_Mate12"; FetchPath.CutPiece.MaterialListDetail
				/// continues under "CutPiece_Mate12".
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutPiece","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate12", true));
						return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate12");
					}
				}
			}
			public partial class CutTypeRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the bulk properties below return this
				/// without appending.
				/// </summary>
				internal CutTypeRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public CutTypeRelation All
				{
					get{return this;}
				}
				public CutTypeRelation AllChildren
				{
					get{return this;}
				}
				public CutTypeRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class DropStagingRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.DropStaging, from TJProductRelation.DropStaging
				/// ("_Drop13"), or from WorkOrderRelation.DropStaging ("_Drop14").
				/// </summary>
				internal DropStagingRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Two parent entries, TJProduct then WorkOrder, each joined on a column that has
				/// the same name in both tables.
				/// </summary>
				public DropStagingRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","DropStaging","ProductID", OrmAlias, OrmAlias + "_TJPr13", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID", OrmAlias, OrmAlias + "_Work14", true));
						return this;
					}
				}
				/// <summary>
				/// DropStaging has no child links here, so nothing is appended.
				/// </summary>
				public DropStagingRelation AllChildren
				{
					get{return this;}
				}
				public DropStagingRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","DropStaging","ProductID", OrmAlias, OrmAlias + "_TJPr13", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID", OrmAlias, OrmAlias + "_Work14", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the product under "_TJPr13". TJProductRelation can then follow its
				/// self-link, for example to "DropStaging_TJPr13_Pare43".
				/// </summary>
				public TJProductRelation TJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","DropStaging","ProductID", OrmAlias, OrmAlias + "_TJPr13", true));
						return new TJProductRelation(RelationList, OrmAlias + "_TJPr13");
					}
				}
				/// <summary>
				/// Going up to the work order under "_Work14"; WorkOrderRelation names this link
				/// "_Drop14" going down.
				/// </summary>
				public WorkOrderRelation WorkOrder
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID", OrmAlias, OrmAlias + "_Work14", true));
						return new WorkOrderRelation(RelationList, OrmAlias + "_Work14");
					}
				}
			}
			public partial class GainReportXrefRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; nothing in this type appends to the list.
				/// </summary>
				internal GainReportXrefRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public GainReportXrefRelation All
				{
					get{return this;}
				}
				public GainReportXrefRelation AllChildren
				{
					get{return this;}
				}
				public GainReportXrefRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class InventoryStagingRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.InventoryStaging or from
				/// ProductionRunRelation.InventoryStaging, which passes an alias ending "_Inve15".
				/// </summary>
				internal InventoryStagingRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one parent link and no children, All and AllParents append the same
				/// ProductionRun entry.
				/// </summary>
				public InventoryStagingRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","InventoryStaging","ProductionRunID", OrmAlias, OrmAlias + "_Prod15", true));
						return this;
					}
				}
				public InventoryStagingRelation AllChildren
				{
					get{return this;}
				}
				public InventoryStagingRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","InventoryStaging","ProductionRunID", OrmAlias, OrmAlias + "_Prod15", true));
						return this;
					}
				}
				/// <summary>
				/// FetchPath.InventoryStaging.ProductionRun.WorkOrder walks up and then down,
				/// ending under "InventoryStaging_Prod15_Work2" with two entries.
				/// </summary>
				public ProductionRunRelation ProductionRun
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","InventoryStaging","ProductionRunID", OrmAlias, OrmAlias + "_Prod15", true));
						return new ProductionRunRelation(RelationList, OrmAlias + "_Prod15");
					}
				}
			}
			public partial class JobLocationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.JobLocation, or from
				/// WorkflowJobGroupToJobLocationAssignmentRelation.JobLocation with an alias ending
				/// "_JobL50".
				/// </summary>
				internal JobLocationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JobLocationRelation All
				{
					// The only link is JobLocation being referenced by the job-location assignment
					// table, so All and AllChildren add the same entry.
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobLocation","JobLocationID","WorkflowJobGroupToJobLocationAssignment","JobLocationID", OrmAlias, OrmAlias + "_Work50", false));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the same single child entry as All.
				/// </summary>
				public JobLocationRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobLocation","JobLocationID","WorkflowJobGroupToJobLocationAssignment","JobLocationID", OrmAlias, OrmAlias + "_Work50", false));
						return this;
					}
				}
				/// <summary>
				/// JobLocation points at no other table here, so the object is returned unchanged.
				/// </summary>
				public JobLocationRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down to assignment rows under "_Work50". From there the chain can reach
				/// JobToWorkflowAssignment, as in "JobLocation_Work50_JobT20".
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobLocation","JobLocationID","WorkflowJobGroupToJobLocationAssignment","JobLocationID", OrmAlias, OrmAlias + "_Work50", false));
						return new WorkflowJobGroupToJobLocationAssignmentRelation(RelationList, OrmAlias + "_Work50");
					}
				}
			}
			public partial class JobToWorkflowAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.JobToWorkflowAssignment, from
				/// ConcreteJobToProcessAssignmentRelation ("_JobT16"), from MaterialListRelation
				/// ("_JobT19"), or from the two workflow job group assignment types ("_JobT20" and
				/// "_JobT21").
				/// </summary>
				internal JobToWorkflowAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All adds one child link and three parent links. AllChildren and AllParents split
				/// these same four entries between them.
				/// </summary>
				public JobToWorkflowAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment","JobToWorkflowAssignmentID","ConcreteJobToProcessAssignment","JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc16", false));
						// Join pairs MaterialList.MaterialListID with the JobID column of
						// JobToWorkflowAssignment. The column names differ, so a job here is keyed
						// by the material list's ID.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","JobToWorkflowAssignment","JobID", OrmAlias, OrmAlias + "_Mate19", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_Work20", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_Work21", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, ConcreteJobToProcessAssignment,
				/// flagged false.
				/// </summary>
				public JobToWorkflowAssignmentRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment","JobToWorkflowAssignmentID","ConcreteJobToProcessAssignment","JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc16", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends three entries in the order All uses: MaterialList through
				/// JobID, then the job location assignment, then the job type assignment.
				/// </summary>
				public JobToWorkflowAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","JobToWorkflowAssignment","JobID", OrmAlias, OrmAlias + "_Mate19", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_Work20", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_Work21", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to concrete process rows under "_Conc16";
				/// FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment continues under
				/// "JobToWorkflowAssignment_Conc16".
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment","JobToWorkflowAssignmentID","ConcreteJobToProcessAssignment","JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc16", false));
						return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc16");
					}
				}
				/// <summary>
				/// Going up through JobID lands on MaterialList with suffix "_Mate19".
				/// MaterialListRelation uses "_JobT19" for the same link going down.
				/// </summary>
				public MaterialListRelation MaterialList
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","JobToWorkflowAssignment","JobID", OrmAlias, OrmAlias + "_Mate19", true));
						return new MaterialListRelation(RelationList, OrmAlias + "_Mate19");
					}
				}
				/// <summary>
				/// Going up under "_Work20"; WorkflowJobGroupToJobLocationAssignmentRelation names
				/// the link "_JobT20" going down.
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_Work20", true));
						return new WorkflowJobGroupToJobLocationAssignmentRelation(RelationList, OrmAlias + "_Work20");
					}
				}
				/// <summary>
				/// Going up under "_Work21"; the job type assignment side uses "_JobT21" for the
				/// same link.
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_Work21", true));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work21");
					}
				}
			}
			public partial class LocationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; All, AllChildren and AllParents return
				/// this without appending.
				/// </summary>
				internal LocationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public LocationRelation All
				{
					get{return this;}
				}
				public LocationRelation AllChildren
				{
					get{return this;}
				}
				public LocationRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class LockRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Lock or from UserRelation.Lock, which passes an
				/// alias ending "_Lock22".
				/// </summary>
				internal LockRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Lock's one link goes up to User, so All and AllParents append the same entry.
				/// </summary>
				public LockRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","Lock","UserID", OrmAlias, OrmAlias + "_User22", true));
						return this;
					}
				}
				public LockRelation AllChildren
				{
					get{return this;}
				}
				public LockRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","Lock","UserID", OrmAlias, OrmAlias + "_User22", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the user under "_User22". UserRelation can then fan out, for example
				/// to "Lock_User22_User49" for its role assignments.
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","Lock","UserID", OrmAlias, OrmAlias + "_User22", true));
						return new UserRelation(RelationList, OrmAlias + "_User22");
					}
				}
			}
			public partial class MarkOperationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.MarkOperation, or from
				/// MaterialListDetailRelation.MarkOperation with an alias ending "_Mark25".
				/// </summary>
				internal MarkOperationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one parent link and no children, All and AllParents append the same
				/// MaterialListDetail entry.
				/// </summary>
				public MarkOperationRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","MarkOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate25", true));
						return this;
					}
				}
				public MarkOperationRelation AllChildren
				{
					get{return this;}
				}
				public MarkOperationRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","MarkOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate25", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the detail under "_Mate25";
				/// FetchPath.MarkOperation.MaterialListDetail continues under
				/// "MarkOperation_Mate25".
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","MarkOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mate25", true));
						return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate25");
					}
				}
			}
			public partial class MarkOperationSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments and nothing else; no property here appends.
				/// </summary>
				internal MarkOperationSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public MarkOperationSeqRelation All
				{
					get{return this;}
				}
				public MarkOperationSeqRelation AllChildren
				{
					get{return this;}
				}
				public MarkOperationSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class MarkTypeRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments and nothing else; no property here appends.
				/// </summary>
				internal MarkTypeRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public MarkTypeRelation All
				{
					get{return this;}
				}
				public MarkTypeRelation AllChildren
				{
					get{return this;}
				}
				public MarkTypeRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class MaterialListRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.MaterialList, from JobToWorkflowAssignmentRelation
				/// ("_Mate19"), from MaterialListDetailRelation ("_Mate23"), or from SiteRelation
				/// ("_Mate41").
				/// </summary>
				internal MaterialListRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All equals AllChildren plus AllParents. Both child links come first, then the
				/// Site parent.
				/// </summary>
				public MaterialListRelation All
				{
					get
					{
						// Same JobID-to-MaterialListID pairing as on
						// JobToWorkflowAssignmentRelation, read from the MaterialList end.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","JobToWorkflowAssignment","JobID", OrmAlias, OrmAlias + "_JobT19", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","MaterialListDetail","MaterialListID", OrmAlias, OrmAlias + "_Mate23", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID","MaterialList","SiteID", OrmAlias, OrmAlias + "_Site41", true));
						return this;
					}
				}
				/// <summary>
				/// Two child entries, JobToWorkflowAssignment then MaterialListDetail, both flagged
				/// false and both using this object's alias as source.
				/// </summary>
				public MaterialListRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","JobToWorkflowAssignment","JobID", OrmAlias, OrmAlias + "_JobT19", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","MaterialListDetail","MaterialListID", OrmAlias, OrmAlias + "_Mate23", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the single parent entry, Site through SiteID.
				/// </summary>
				public MaterialListRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID","MaterialList","SiteID", OrmAlias, OrmAlias + "_Site41", true));
						return this;
					}
				}
				/// <summary>
				/// Going down through JobID under "_JobT19"; JobToWorkflowAssignmentRelation uses
				/// "_Mate19" for the same pairing going up.
				/// </summary>
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","JobToWorkflowAssignment","JobID", OrmAlias, OrmAlias + "_JobT19", false));
						return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT19");
					}
				}
				/// <summary>
				/// Going down to detail rows under "_Mate23". If the caller keeps the returned
				/// object and reads two navigations from it, such as CutPiece and CutOperation,
				/// both entries get the same source alias, so one chain can branch.
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","MaterialListDetail","MaterialListID", OrmAlias, OrmAlias + "_Mate23", false));
						return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate23");
					}
				}
				/// <summary>
				/// Going up to the site under "_Site41"; FetchPath.MaterialList.Site.Project
				/// continues under "MaterialList_Site41_Proj39".
				/// </summary>
				public SiteRelation Site
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID","MaterialList","SiteID", OrmAlias, OrmAlias + "_Site41", true));
						return new SiteRelation(RelationList, OrmAlias + "_Site41");
					}
				}
			}
			public partial class MaterialListDetailRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.MaterialListDetail, or by navigation from
				/// BatchedMaterialListDetail ("_Mate1"), CutPiece ("_Mate12"), MaterialList
				/// ("_Mate23"), CutOperation ("_Mate24") or MarkOperation ("_Mate25").
				/// </summary>
				internal MaterialListDetailRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// MaterialListDetail has four kinds of child rows and one parent. All appends five
				/// entries, so one read of All widens the query by five joins.
				/// </summary>
				public MaterialListDetailRelation All
				{
					get
					{
						// Aliases grow with depth. FetchPath.MaterialList.MaterialListDetail.All
						// gives "MaterialList_Mate23" as the base here, and its children get
						// aliases such as "MaterialList_Mate23_Batc1".
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","BatchedMaterialListDetail","MaterialListDetailID", OrmAlias, OrmAlias + "_Batc1", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutPiece","MaterialListDetailID", OrmAlias, OrmAlias + "_CutP12", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_CutO24", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","MarkOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mark25", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","MaterialListDetail","MaterialListID", OrmAlias, OrmAlias + "_Mate23", true));
						return this;
					}
				}
				/// <summary>
				/// Four child entries in the order BatchedMaterialListDetail, CutPiece,
				/// CutOperation, MarkOperation; these are the same four that open All.
				/// </summary>
				public MaterialListDetailRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","BatchedMaterialListDetail","MaterialListDetailID", OrmAlias, OrmAlias + "_Batc1", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutPiece","MaterialListDetailID", OrmAlias, OrmAlias + "_CutP12", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_CutO24", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","MarkOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mark25", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the single parent entry, MaterialList through MaterialListID,
				/// flagged true.
				/// </summary>
				public MaterialListDetailRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","MaterialListDetail","MaterialListID", OrmAlias, OrmAlias + "_Mate23", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to batched rows under "_Batc1";
				/// FetchPath.MaterialListDetail.BatchedMaterialListDetail.WorkOrder continues under
				/// "MaterialListDetail_Batc1_Work3".
				/// </summary>
				public BatchedMaterialListDetailRelation BatchedMaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","BatchedMaterialListDetail","MaterialListDetailID", OrmAlias, OrmAlias + "_Batc1", false));
						return new BatchedMaterialListDetailRelation(RelationList, OrmAlias + "_Batc1");
					}
				}
				/// <summary>
				/// Going down to cut pieces under "_CutP12"; CutPieceRelation uses "_Mate12" for
				/// the same link going up.
				/// </summary>
				public CutPieceRelation CutPiece
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutPiece","MaterialListDetailID", OrmAlias, OrmAlias + "_CutP12", false));
						return new CutPieceRelation(RelationList, OrmAlias + "_CutP12");
					}
				}
				/// <summary>
				/// Going down to cut operations under "_CutO24"; CutOperationRelation uses
				/// "_Mate24" going up.
				/// </summary>
				public CutOperationRelation CutOperation
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","CutOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_CutO24", false));
						return new CutOperationRelation(RelationList, OrmAlias + "_CutO24");
					}
				}
				/// <summary>
				/// Going down to mark operations under "_Mark25"; MarkOperationRelation uses
				/// "_Mate25" going up.
				/// </summary>
				public MarkOperationRelation MarkOperation
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialListDetail","MaterialListDetailID","MarkOperation","MaterialListDetailID", OrmAlias, OrmAlias + "_Mark25", false));
						return new MarkOperationRelation(RelationList, OrmAlias + "_Mark25");
					}
				}
				/// <summary>
				/// Going back up to MaterialList from a detail reached from a MaterialList root
				/// adds a second join to that table, under a new alias such as
				/// "MaterialList_Mate23_Mate23". Chains are not checked for cycles.
				/// </summary>
				public MaterialListRelation MaterialList
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("MaterialList","MaterialListID","MaterialListDetail","MaterialListID", OrmAlias, OrmAlias + "_Mate23", true));
						return new MaterialListRelation(RelationList, OrmAlias + "_Mate23");
					}
				}
			}
			public partial class MaterialListDetailReportRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal MaterialListDetailReportRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public MaterialListDetailReportRelation All
				{
					get{return this;}
				}
				public MaterialListDetailReportRelation AllChildren
				{
					get{return this;}
				}
				public MaterialListDetailReportRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class MaterialListDetailSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal MaterialListDetailSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public MaterialListDetailSeqRelation All
				{
					get{return this;}
				}
				public MaterialListDetailSeqRelation AllChildren
				{
					get{return this;}
				}
				public MaterialListDetailSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class MaterialListSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal MaterialListSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public MaterialListSeqRelation All
				{
					get{return this;}
				}
				public MaterialListSeqRelation AllChildren
				{
					get{return this;}
				}
				public MaterialListSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class NonTJProductRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.NonTJProduct, or from
				/// ProductGroupingRelation.NonTJProduct, which passes an alias ending "_NonT37".
				/// </summary>
				internal NonTJProductRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one parent link and no children, All and AllParents append the same
				/// ProductGrouping entry.
				/// </summary>
				public NonTJProductRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","NonTJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_Prod37", true));
						return this;
					}
				}
				public NonTJProductRelation AllChildren
				{
					get{return this;}
				}
				public NonTJProductRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","NonTJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_Prod37", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the grouping under "_Prod37". From there
				/// ProductGroupingRelation.TJProduct reaches the sibling table, as in
				/// "NonTJProduct_Prod37_TJPr38".
				/// </summary>
				public ProductGroupingRelation ProductGrouping
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","NonTJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_Prod37", true));
						return new ProductGroupingRelation(RelationList, OrmAlias + "_Prod37");
					}
				}
			}
			public partial class NonTJProductItemRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal NonTJProductItemRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public NonTJProductItemRelation All
				{
					get{return this;}
				}
				public NonTJProductItemRelation AllChildren
				{
					get{return this;}
				}
				public NonTJProductItemRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class OutfeedOptimizationRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal OutfeedOptimizationRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public OutfeedOptimizationRelation All
				{
					get{return this;}
				}
				public OutfeedOptimizationRelation AllChildren
				{
					get{return this;}
				}
				public OutfeedOptimizationRelation AllParents
				{
					get{return this;}
				}
			}
			/// <summary>
			/// PermissionGroup both owns assignment rows and points at a User through UserID, so it
			/// has children and a parent.
			/// </summary>
			public partial class PermissionGroupRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.PermissionGroup, from
				/// PermissionGroupRoleAssignmentRelation ("_Perm27"), from UserRelation
				/// ("_Perm26"), or from UserPermissionGroupAssignmentRelation ("_Perm46").
				/// </summary>
				internal PermissionGroupRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public PermissionGroupRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","PermissionGroupRoleAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", false));
						// The suffix "_User46" goes to a table starting with "User", but the
						// target is UserPermissionGroupAssignment, not User. The four letters are
						// just the start of the target table name.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","UserPermissionGroupAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_User46", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","PermissionGroup","UserID", OrmAlias, OrmAlias + "_User26", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the two child entries that open All: role assignments under
				/// "_Perm27" and user assignments under "_User46".
				/// </summary>
				public PermissionGroupRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","PermissionGroupRoleAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","UserPermissionGroupAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_User46", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the single parent entry, User through the UserID column on
				/// PermissionGroup, under "_User26".
				/// </summary>
				public PermissionGroupRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","PermissionGroup","UserID", OrmAlias, OrmAlias + "_User26", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to role assignments under "_Perm27";
				/// FetchPath.PermissionGroup.PermissionGroupRoleAssignment.Role continues under
				/// "PermissionGroup_Perm27_Role28".
				/// </summary>
				public PermissionGroupRoleAssignmentRelation PermissionGroupRoleAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","PermissionGroupRoleAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", false));
						return new PermissionGroupRoleAssignmentRelation(RelationList, OrmAlias + "_Perm27");
					}
				}
				/// <summary>
				/// Going down to user assignments under "_User46";
				/// UserPermissionGroupAssignmentRelation uses "_Perm46" for the same link going up.
				/// </summary>
				public UserPermissionGroupAssignmentRelation UserPermissionGroupAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","UserPermissionGroupAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_User46", false));
						return new UserPermissionGroupAssignmentRelation(RelationList, OrmAlias + "_User46");
					}
				}
				/// <summary>
				/// Going up to the user named by PermissionGroup.UserID, under "_User26";
				/// UserRelation uses "_Perm26" going down.
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","PermissionGroup","UserID", OrmAlias, OrmAlias + "_User26", true));
						return new UserRelation(RelationList, OrmAlias + "_User26");
					}
				}
			}
			public partial class PermissionGroupRoleAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.PermissionGroupRoleAssignment, from
				/// PermissionGroupRelation ("_Perm27"), or from RoleRelation ("_Perm28").
				/// </summary>
				internal PermissionGroupRoleAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Both links are parents, PermissionGroup then Role, so All and AllParents append
				/// the same two entries and AllChildren appends none.
				/// </summary>
				public PermissionGroupRoleAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","PermissionGroupRoleAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","PermissionGroupRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Role28", true));
						return this;
					}
				}
				public PermissionGroupRoleAssignmentRelation AllChildren
				{
					get{return this;}
				}
				public PermissionGroupRoleAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","PermissionGroupRoleAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","PermissionGroupRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Role28", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the group under "_Perm27";
				/// FetchPath.PermissionGroupRoleAssignment.PermissionGroup continues under
				/// "PermissionGroupRoleAssignment_Perm27".
				/// </summary>
				public PermissionGroupRelation PermissionGroup
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","PermissionGroupRoleAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", true));
						return new PermissionGroupRelation(RelationList, OrmAlias + "_Perm27");
					}
				}
				/// <summary>
				/// Going up to the role under "_Role28"; RoleRelation uses "_Perm28" for the same
				/// link going down.
				/// </summary>
				public RoleRelation Role
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","PermissionGroupRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Role28", true));
						return new RoleRelation(RelationList, OrmAlias + "_Role28");
					}
				}
			}
			public partial class PrecisionRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Precision, or from TJProductItemRelation.Precision
				/// with an alias ending "_Prec29".
				/// </summary>
				internal PrecisionRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Precision's one link is its TJProductItem child, so All and AllChildren append
				/// the same entry.
				/// </summary>
				public PrecisionRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Precision","PrecisionID","TJProductItem","PrecisionID", OrmAlias, OrmAlias + "_TJPr29", false));
						return this;
					}
				}
				public PrecisionRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Precision","PrecisionID","TJProductItem","PrecisionID", OrmAlias, OrmAlias + "_TJPr29", false));
						return this;
					}
				}
				/// <summary>
				/// There are no parent links here; the object is returned unchanged.
				/// </summary>
				public PrecisionRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down to product items under "_TJPr29"; TJProductItemRelation uses
				/// "_Prec29" going up.
				/// </summary>
				public TJProductItemRelation TJProductItem
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Precision","PrecisionID","TJProductItem","PrecisionID", OrmAlias, OrmAlias + "_TJPr29", false));
						return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr29");
					}
				}
			}
			public partial class ProcessRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Process, or from
				/// ProcessGroupToProcessAssignmentRelation.Process with an alias ending "_Proc31".
				/// </summary>
				internal ProcessRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Process is only referenced from ProcessGroupToProcessAssignment; nothing here
				/// points from Process to a parent.
				/// </summary>
				public ProcessRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Process","ProcessID","ProcessGroupToProcessAssignment","ProcessID", OrmAlias, OrmAlias + "_Proc31", false));
						return this;
					}
				}
				public ProcessRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Process","ProcessID","ProcessGroupToProcessAssignment","ProcessID", OrmAlias, OrmAlias + "_Proc31", false));
						return this;
					}
				}
				/// <summary>
				/// No parent of Process is listed here, so AllParents leaves the list alone.
				/// </summary>
				public ProcessRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down under "_Proc31", the same suffix used going up, since both table
				/// names start with "Proc".
				/// FetchPath.Process.ProcessGroupToProcessAssignment.ProcessGroup ends under
				/// "Process_Proc31_Proc32".
				/// </summary>
				public ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Process","ProcessID","ProcessGroupToProcessAssignment","ProcessID", OrmAlias, OrmAlias + "_Proc31", false));
						return new ProcessGroupToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc31");
					}
				}
			}
			public partial class ProcessGroupRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProcessGroup, or from
				/// ProcessGroupToProcessAssignmentRelation.ProcessGroup with an alias ending
				/// "_Proc32".
				/// </summary>
				internal ProcessGroupRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one child link and no parents, All and AllChildren append the same entry.
				/// </summary>
				public ProcessGroupRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroup","ProcessGroupID","ProcessGroupToProcessAssignment","ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", false));
						return this;
					}
				}
				public ProcessGroupRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroup","ProcessGroupID","ProcessGroupToProcessAssignment","ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", false));
						return this;
					}
				}
				public ProcessGroupRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down to assignment rows under "_Proc32";
				/// FetchPath.ProcessGroup.ProcessGroupToProcessAssignment continues under
				/// "ProcessGroup_Proc32".
				/// </summary>
				public ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroup","ProcessGroupID","ProcessGroupToProcessAssignment","ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", false));
						return new ProcessGroupToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc32");
					}
				}
			}
			public partial class ProcessGroupToProcessAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProcessGroupToProcessAssignment, from
				/// ProcessRelation ("_Proc31"), from ProcessGroupRelation ("_Proc32"), or from
				/// ProcessToWorkflowAssignmentRelation ("_Proc33").
				/// </summary>
				internal ProcessGroupToProcessAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// This assignment table links Process and ProcessGroup and is itself referenced by
				/// ProcessToWorkflowAssignment.
				/// </summary>
				public ProcessGroupToProcessAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment","ProcessGroupToProcessAssignmentID","ProcessToWorkflowAssignment","ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Process","ProcessID","ProcessGroupToProcessAssignment","ProcessID", OrmAlias, OrmAlias + "_Proc31", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroup","ProcessGroupID","ProcessGroupToProcessAssignment","ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, ProcessToWorkflowAssignment through
				/// ProcessGroupToProcessAssignmentID.
				/// </summary>
				public ProcessGroupToProcessAssignmentRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment","ProcessGroupToProcessAssignmentID","ProcessToWorkflowAssignment","ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", false));
						return this;
					}
				}
				/// <summary>
				/// Two parent entries, Process then ProcessGroup, in the order All appends them
				/// after the child.
				/// </summary>
				public ProcessGroupToProcessAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Process","ProcessID","ProcessGroupToProcessAssignment","ProcessID", OrmAlias, OrmAlias + "_Proc31", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroup","ProcessGroupID","ProcessGroupToProcessAssignment","ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", true));
						return this;
					}
				}
				/// <summary>
				/// Going down under "_Proc33"; ProcessToWorkflowAssignmentRelation uses the same
				/// suffix going up.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment","ProcessGroupToProcessAssignmentID","ProcessToWorkflowAssignment","ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", false));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc33");
					}
				}
				/// <summary>
				/// Going up to the process under "_Proc31";
				/// FetchPath.ProcessGroupToProcessAssignment.Process continues under
				/// "ProcessGroupToProcessAssignment_Proc31".
				/// </summary>
				public ProcessRelation Process
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Process","ProcessID","ProcessGroupToProcessAssignment","ProcessID", OrmAlias, OrmAlias + "_Proc31", true));
						return new ProcessRelation(RelationList, OrmAlias + "_Proc31");
					}
				}
				/// <summary>
				/// Going up to the group under "_Proc32";
				/// FetchPath.ProcessGroupToProcessAssignment.ProcessGroup continues under
				/// "ProcessGroupToProcessAssignment_Proc32".
				/// </summary>
				public ProcessGroupRelation ProcessGroup
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroup","ProcessGroupID","ProcessGroupToProcessAssignment","ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", true));
						return new ProcessGroupRelation(RelationList, OrmAlias + "_Proc32");
					}
				}
			}
			public partial class ProcessStatusRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProcessStatus, from
				/// ConcreteJobToProcessAssignmentRelation ("_Proc17"), or from
				/// ProcessToWorkflowAssignmentRelation ("_Proc34").
				/// </summary>
				internal ProcessStatusRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public ProcessStatusRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ConcreteJobToProcessAssignment","JobProcessStatusID", OrmAlias, OrmAlias + "_Conc17", false));
						// ProcessStatus is referenced under two different column names:
						// JobProcessStatusID on the concrete job table and StartingProcessStatusID
						// on the workflow assignment table.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ProcessToWorkflowAssignment","StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", false));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the same two child entries as All, in the same order.
				/// </summary>
				public ProcessStatusRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ConcreteJobToProcessAssignment","JobProcessStatusID", OrmAlias, OrmAlias + "_Conc17", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ProcessToWorkflowAssignment","StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", false));
						return this;
					}
				}
				/// <summary>
				/// ProcessStatus references no other table here, so AllParents returns the object
				/// as it is.
				/// </summary>
				public ProcessStatusRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down through JobProcessStatusID under "_Conc17";
				/// ConcreteJobToProcessAssignmentRelation uses "_Proc17" going up.
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ConcreteJobToProcessAssignment","JobProcessStatusID", OrmAlias, OrmAlias + "_Conc17", false));
						return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc17");
					}
				}
				/// <summary>
				/// Going down through StartingProcessStatusID under "_Proc34";
				/// FetchPath.ProcessStatus.ProcessToWorkflowAssignment continues under
				/// "ProcessStatus_Proc34".
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ProcessToWorkflowAssignment","StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", false));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc34");
					}
				}
			}
			public partial class ProcessToProcessAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProcessToProcessAssignment, or from the two _by_
				/// properties of ProcessToWorkflowAssignmentRelation, with aliases ending "_Proc30"
				/// or "_Proc42".
				/// </summary>
				internal ProcessToProcessAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Both parent links reach ProcessToWorkflowAssignment, through the predecessor and
				/// successor columns. The distinct suffixes "_Proc30" and "_Proc42" let both joins
				/// coexist.
				/// </summary>
				public ProcessToProcessAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", true));
						return this;
					}
				}
				/// <summary>
				/// Both links of this type are parents, so there are no child entries to append.
				/// </summary>
				public ProcessToProcessAssignmentRelation AllChildren
				{
					get{return this;}
				}
				public ProcessToProcessAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", true));
						return this;
					}
				}
				/// <summary>
				/// Follows PredecessorProcessID up under "_Proc30"; the entry pairs that column
				/// with ProcessToWorkflowAssignmentID.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment_by_PredecessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", true));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc30");
					}
				}
				/// <summary>
				/// Follows SuccessorProcessID up under "_Proc42";
				/// FetchPath.ProcessToProcessAssignment.ProcessToWorkflowAssignment_by_SuccessorProcessID
				/// continues under "ProcessToProcessAssignment_Proc42".
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment_by_SuccessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", true));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc42");
					}
				}
			}
			public partial class ProcessToWorkflowAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProcessToWorkflowAssignment, or by navigation from
				/// ConcreteJobToProcessAssignment ("_Proc18"), ProcessToProcessAssignment
				/// ("_Proc30" or "_Proc42"), ProcessGroupToProcessAssignment ("_Proc33"),
				/// ProcessStatus ("_Proc34") or Workflow ("_Proc35").
				/// </summary>
				internal ProcessToWorkflowAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All appends six entries: three child links (concrete job rows and both
				/// directions of process-to-process rows), then three parents.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ConcreteJobToProcessAssignment","ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc18", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment","ProcessGroupToProcessAssignmentID","ProcessToWorkflowAssignment","ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ProcessToWorkflowAssignment","StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","ProcessToWorkflowAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work35", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the three child entries: concrete job rows, then the
				/// predecessor and successor process-to-process rows.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ConcreteJobToProcessAssignment","ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc18", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the three parent entries: the process group assignment, the
				/// starting status through StartingProcessStatusID, then Workflow.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment","ProcessGroupToProcessAssignmentID","ProcessToWorkflowAssignment","ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ProcessToWorkflowAssignment","StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","ProcessToWorkflowAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work35", true));
						return this;
					}
				}
				/// <summary>
				/// Going down under "_Conc18"; ConcreteJobToProcessAssignmentRelation uses
				/// "_Proc18" going up.
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ConcreteJobToProcessAssignment","ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc18", false));
						return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc18");
					}
				}
				/// <summary>
				/// Each of the two properties picks one column of ProcessToProcessAssignment, so a
				/// caller can follow predecessors and successors separately.
				/// </summary>
				public ProcessToProcessAssignmentRelation ProcessToProcessAssignment_by_PredecessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", false));
						return new ProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc30");
					}
				}
				/// <summary>
				/// This is the successor counterpart of the property above, under "_Proc42";
				/// FetchPath.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessID
				/// continues under "ProcessToWorkflowAssignment_Proc42".
				/// </summary>
				public ProcessToProcessAssignmentRelation ProcessToProcessAssignment_by_SuccessorProcessID
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment","ProcessToWorkflowAssignmentID","ProcessToProcessAssignment","SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", false));
						return new ProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc42");
					}
				}
				/// <summary>
				/// Going up to the group assignment under "_Proc33";
				/// FetchPath.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment continues
				/// under "ProcessToWorkflowAssignment_Proc33".
				/// </summary>
				public ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment","ProcessGroupToProcessAssignmentID","ProcessToWorkflowAssignment","ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", true));
						return new ProcessGroupToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc33");
					}
				}
				/// <summary>
				/// Going up to the starting status; the returned ProcessStatusRelation sits under
				/// an alias ending "_Proc34".
				/// </summary>
				public ProcessStatusRelation ProcessStatus
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProcessStatus","ProcessStatusID","ProcessToWorkflowAssignment","StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", true));
						return new ProcessStatusRelation(RelationList, OrmAlias + "_Proc34");
					}
				}
				/// <summary>
				/// Going up to the workflow under "_Work35"; WorkflowRelation uses "_Proc35" going
				/// down.
				/// </summary>
				public WorkflowRelation Workflow
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","ProcessToWorkflowAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work35", true));
						return new WorkflowRelation(RelationList, OrmAlias + "_Work35");
					}
				}
			}
			public partial class ProductConsiderListRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProductConsiderList, or from
				/// TJProductRelation.ProductConsiderList with an alias ending "_Prod36".
				/// </summary>
				internal ProductConsiderListRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one parent link and no children, All and AllParents append the same
				/// TJProduct entry.
				/// </summary>
				public ProductConsiderListRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","ProductConsiderList","ProductID", OrmAlias, OrmAlias + "_TJPr36", true));
						return this;
					}
				}
				public ProductConsiderListRelation AllChildren
				{
					get{return this;}
				}
				public ProductConsiderListRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","ProductConsiderList","ProductID", OrmAlias, OrmAlias + "_TJPr36", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the product under "_TJPr36";
				/// FetchPath.ProductConsiderList.TJProduct.TJProductItem continues under
				/// "ProductConsiderList_TJPr36_TJPr44".
				/// </summary>
				public TJProductRelation TJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","ProductConsiderList","ProductID", OrmAlias, OrmAlias + "_TJPr36", true));
						return new TJProductRelation(RelationList, OrmAlias + "_TJPr36");
					}
				}
			}
			public partial class ProductGroupingRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProductGrouping, from NonTJProductRelation
				/// ("_Prod37"), or from TJProductRelation ("_Prod38").
				/// </summary>
				internal ProductGroupingRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Two child entries, NonTJProduct then TJProduct, both joined on
				/// ProductGroupingID; AllChildren appends the same two.
				/// </summary>
				public ProductGroupingRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","NonTJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_NonT37", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","TJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_TJPr38", false));
						return this;
					}
				}
				public ProductGroupingRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","NonTJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_NonT37", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","TJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_TJPr38", false));
						return this;
					}
				}
				/// <summary>
				/// ProductGrouping has no parent link here, so the object is returned unchanged.
				/// </summary>
				public ProductGroupingRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down under "_NonT37"; NonTJProductRelation uses "_Prod37" going up.
				/// </summary>
				public NonTJProductRelation NonTJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","NonTJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_NonT37", false));
						return new NonTJProductRelation(RelationList, OrmAlias + "_NonT37");
					}
				}
				/// <summary>
				/// Going down under "_TJPr38"; FetchPath.ProductGrouping.TJProduct continues under
				/// "ProductGrouping_TJPr38".
				/// </summary>
				public TJProductRelation TJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","TJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_TJPr38", false));
						return new TJProductRelation(RelationList, OrmAlias + "_TJPr38");
					}
				}
			}
			public partial class ProductionRunRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProductionRun, from WorkOrderRelation ("_Prod2"), or
				/// from InventoryStagingRelation ("_Prod15").
				/// </summary>
				internal ProductionRunRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Two child entries, WorkOrder then InventoryStaging. ProductionRun has no parents
				/// here, so All and AllChildren match.
				/// </summary>
				public ProductionRunRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID", OrmAlias, OrmAlias + "_Work2", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","InventoryStaging","ProductionRunID", OrmAlias, OrmAlias + "_Inve15", false));
						return this;
					}
				}
				public ProductionRunRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID", OrmAlias, OrmAlias + "_Work2", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","InventoryStaging","ProductionRunID", OrmAlias, OrmAlias + "_Inve15", false));
						return this;
					}
				}
				/// <summary>
				/// There are no parent links; the list is untouched.
				/// </summary>
				public ProductionRunRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down to work orders under "_Work2"; FetchPath.ProductionRun.WorkOrder.Cart
				/// continues under "ProductionRun_Work2_Cart6".
				/// </summary>
				public WorkOrderRelation WorkOrder
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID", OrmAlias, OrmAlias + "_Work2", false));
						return new WorkOrderRelation(RelationList, OrmAlias + "_Work2");
					}
				}
				/// <summary>
				/// Going down to staging rows under "_Inve15";
				/// FetchPath.ProductionRun.InventoryStaging continues under "ProductionRun_Inve15".
				/// </summary>
				public InventoryStagingRelation InventoryStaging
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","InventoryStaging","ProductionRunID", OrmAlias, OrmAlias + "_Inve15", false));
						return new InventoryStagingRelation(RelationList, OrmAlias + "_Inve15");
					}
				}
			}
			public partial class ProductionRunSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal ProductionRunSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public ProductionRunSeqRelation All
				{
					get{return this;}
				}
				public ProductionRunSeqRelation AllChildren
				{
					get{return this;}
				}
				public ProductionRunSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class ProductSeriesRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal ProductSeriesRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public ProductSeriesRelation All
				{
					get{return this;}
				}
				public ProductSeriesRelation AllChildren
				{
					get{return this;}
				}
				public ProductSeriesRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class ProjectRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Project, from SiteRelation ("_Proj39"), or from
				/// ProjectGroupingRelation ("_Proj40").
				/// </summary>
				internal ProjectRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Project is a parent of Site and a child of ProjectGrouping.
				/// </summary>
				public ProjectRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","ProjectID","Site","ProjectID", OrmAlias, OrmAlias + "_Site39", false));
						// Project and ProjectGrouping are joined on a column named Uid on both
						// sides, not on a ProjectID-style key.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid","Project","Uid", OrmAlias, OrmAlias + "_Proj40", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, Site through ProjectID.
				/// </summary>
				public ProjectRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","ProjectID","Site","ProjectID", OrmAlias, OrmAlias + "_Site39", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the single parent entry, ProjectGrouping through Uid, flagged
				/// true.
				/// </summary>
				public ProjectRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid","Project","Uid", OrmAlias, OrmAlias + "_Proj40", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to sites under "_Site39"; SiteRelation uses "_Proj39" going up.
				/// </summary>
				public SiteRelation Site
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","ProjectID","Site","ProjectID", OrmAlias, OrmAlias + "_Site39", false));
						return new SiteRelation(RelationList, OrmAlias + "_Site39");
					}
				}
				/// <summary>
				/// Going up under "_Proj40". ProjectGroupingRelation uses the same suffix going
				/// down, because both table names start with "Proj".
				/// </summary>
				public ProjectGroupingRelation ProjectGrouping
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid","Project","Uid", OrmAlias, OrmAlias + "_Proj40", true));
						return new ProjectGroupingRelation(RelationList, OrmAlias + "_Proj40");
					}
				}
			}
			public partial class ProjectGroupingRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.ProjectGrouping, or from
				/// ProjectRelation.ProjectGrouping with an alias ending "_Proj40".
				/// </summary>
				internal ProjectGroupingRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one child link and no parents, All and AllChildren append the same Uid
				/// entry, flagged false.
				/// </summary>
				public ProjectGroupingRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid","Project","Uid", OrmAlias, OrmAlias + "_Proj40", false));
						return this;
					}
				}
				public ProjectGroupingRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid","Project","Uid", OrmAlias, OrmAlias + "_Proj40", false));
						return this;
					}
				}
				/// <summary>
				/// No table above ProjectGrouping is listed here, so AllParents returns the object
				/// unchanged.
				/// </summary>
				public ProjectGroupingRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down from ProjectGrouping to Project uses the same Uid pairing, with the
				/// flag false.
				/// </summary>
				public ProjectRelation Project
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid","Project","Uid", OrmAlias, OrmAlias + "_Proj40", false));
						return new ProjectRelation(RelationList, OrmAlias + "_Proj40");
					}
				}
			}
			public partial class ProjectGroupingSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal ProjectGroupingSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public ProjectGroupingSeqRelation All
				{
					get{return this;}
				}
				public ProjectGroupingSeqRelation AllChildren
				{
					get{return this;}
				}
				public ProjectGroupingSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class ProjectSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal ProjectSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public ProjectSeqRelation All
				{
					get{return this;}
				}
				public ProjectSeqRelation AllChildren
				{
					get{return this;}
				}
				public ProjectSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class RoleRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Role, or by navigation from
				/// AuthorizationPermissionsMap ("_Role5"), PermissionGroupRoleAssignment
				/// ("_Role28") or UserRoleAssignment ("_Role48").
				/// </summary>
				internal RoleRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Role has only child links. All and AllChildren add the same three entries, and
				/// AllParents adds nothing.
				/// </summary>
				public RoleRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","AuthorizationPermissionsMap","RoleID", OrmAlias, OrmAlias + "_Auth5", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","PermissionGroupRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Perm28", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","UserRoleAssignment","RoleID", OrmAlias, OrmAlias + "_User48", false));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the same three child entries as All, in the same order.
				/// </summary>
				public RoleRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","AuthorizationPermissionsMap","RoleID", OrmAlias, OrmAlias + "_Auth5", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","PermissionGroupRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Perm28", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","UserRoleAssignment","RoleID", OrmAlias, OrmAlias + "_User48", false));
						return this;
					}
				}
				/// <summary>
				/// Role has no parents here, so the object is returned unchanged.
				/// </summary>
				public RoleRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down to map rows under "_Auth5";
				/// FetchPath.Role.AuthorizationPermissionsMap continues under "Role_Auth5".
				/// </summary>
				public AuthorizationPermissionsMapRelation AuthorizationPermissionsMap
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","AuthorizationPermissionsMap","RoleID", OrmAlias, OrmAlias + "_Auth5", false));
						return new AuthorizationPermissionsMapRelation(RelationList, OrmAlias + "_Auth5");
					}
				}
				/// <summary>
				/// Going down to group-role rows under "_Perm28". From there PermissionGroup is
				/// reached under an alias such as "Role_Perm28_Perm27".
				/// </summary>
				public PermissionGroupRoleAssignmentRelation PermissionGroupRoleAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","PermissionGroupRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Perm28", false));
						return new PermissionGroupRoleAssignmentRelation(RelationList, OrmAlias + "_Perm28");
					}
				}
				/// <summary>
				/// Going down to user-role rows under "_User48";
				/// FetchPath.Role.UserRoleAssignment.User ends under "Role_User48_User49".
				/// </summary>
				public UserRoleAssignmentRelation UserRoleAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","UserRoleAssignment","RoleID", OrmAlias, OrmAlias + "_User48", false));
						return new UserRoleAssignmentRelation(RelationList, OrmAlias + "_User48");
					}
				}
			}
			public partial class SessionSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal SessionSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public SessionSeqRelation All
				{
					get{return this;}
				}
				public SessionSeqRelation AllChildren
				{
					get{return this;}
				}
				public SessionSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class SiteRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Site, from MaterialListRelation ("_Site41"), or from
				/// ProjectRelation ("_Site39").
				/// </summary>
				internal SiteRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Site is a parent of MaterialList and a child of Project. All gives one of each.
				/// </summary>
				public SiteRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID","MaterialList","SiteID", OrmAlias, OrmAlias + "_Mate41", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","ProjectID","Site","ProjectID", OrmAlias, OrmAlias + "_Proj39", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, MaterialList through SiteID.
				/// </summary>
				public SiteRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID","MaterialList","SiteID", OrmAlias, OrmAlias + "_Mate41", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the single parent entry, Project through ProjectID.
				/// </summary>
				public SiteRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","ProjectID","Site","ProjectID", OrmAlias, OrmAlias + "_Proj39", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to material lists under "_Mate41"; MaterialListRelation uses
				/// "_Site41" going up.
				/// </summary>
				public MaterialListRelation MaterialList
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID","MaterialList","SiteID", OrmAlias, OrmAlias + "_Mate41", false));
						return new MaterialListRelation(RelationList, OrmAlias + "_Mate41");
					}
				}
				/// <summary>
				/// Going up to the project under "_Proj39"; FetchPath.Site.Project.ProjectGrouping
				/// continues under "Site_Proj39_Proj40".
				/// </summary>
				public ProjectRelation Project
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","ProjectID","Site","ProjectID", OrmAlias, OrmAlias + "_Proj39", true));
						return new ProjectRelation(RelationList, OrmAlias + "_Proj39");
					}
				}
			}
			public partial class SiteSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal SiteSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public SiteSeqRelation All
				{
					get{return this;}
				}
				public SiteSeqRelation AllChildren
				{
					get{return this;}
				}
				public SiteSeqRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class StateRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal StateRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public StateRelation All
				{
					get{return this;}
				}
				public StateRelation AllChildren
				{
					get{return this;}
				}
				public StateRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class StatusRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the properties below add no entries.
				/// </summary>
				internal StatusRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public StatusRelation All
				{
					get{return this;}
				}
				public StatusRelation AllChildren
				{
					get{return this;}
				}
				public StatusRelation AllParents
				{
					get{return this;}
				}
			}
			public partial class TJProductRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.TJProduct, from its own self-link properties
				/// ("_Chil43", "_Pare43"), or from DropStaging ("_TJPr13"), ProductConsiderList
				/// ("_TJPr36"), ProductGrouping ("_TJPr38") and TJProductItem ("_TJPr44").
				/// </summary>
				internal TJProductRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All appends the child and parent ends of the RootProductID self-link. These are
				/// two separate entries with suffixes "_Chil43" and "_Pare43", so both joins can
				/// sit in one list.
				/// </summary>
				public TJProductRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","DropStaging","ProductID", OrmAlias, OrmAlias + "_Drop13", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","ProductConsiderList","ProductID", OrmAlias, OrmAlias + "_Prod36", false));
						// The self-link uses the same table and key pair for both directions. Only
						// the flag and the alias tell child and parent apart.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProduct","RootProductID", OrmAlias, OrmAlias + "_Chil43", false));
						// In All the child end of the self-link sits among the children and the
						// parent end comes last, so the two self-link entries are not adjacent in
						// the list.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProductItem","ProductID", OrmAlias, OrmAlias + "_TJPr44", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","TJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_Prod38", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProduct","RootProductID", OrmAlias, OrmAlias + "_Pare43", true));
						return this;
					}
				}
				/// <summary>
				/// Four child entries: DropStaging, ProductConsiderList, the child end of the
				/// self-link, and TJProductItem, in the order All appends them.
				/// </summary>
				public TJProductRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","DropStaging","ProductID", OrmAlias, OrmAlias + "_Drop13", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","ProductConsiderList","ProductID", OrmAlias, OrmAlias + "_Prod36", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProduct","RootProductID", OrmAlias, OrmAlias + "_Chil43", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProductItem","ProductID", OrmAlias, OrmAlias + "_TJPr44", false));
						return this;
					}
				}
				/// <summary>
				/// Two parent entries: ProductGrouping, then the parent end of the RootProductID
				/// self-link.
				/// </summary>
				public TJProductRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","TJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_Prod38", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProduct","RootProductID", OrmAlias, OrmAlias + "_Pare43", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to staging rows under "_Drop13"; DropStagingRelation uses "_TJPr13"
				/// going up.
				/// </summary>
				public DropStagingRelation DropStaging
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","DropStaging","ProductID", OrmAlias, OrmAlias + "_Drop13", false));
						return new DropStagingRelation(RelationList, OrmAlias + "_Drop13");
					}
				}
				/// <summary>
				/// Going down to consider-list rows under "_Prod36";
				/// FetchPath.TJProduct.ProductConsiderList continues under "TJProduct_Prod36".
				/// </summary>
				public ProductConsiderListRelation ProductConsiderList
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","ProductConsiderList","ProductID", OrmAlias, OrmAlias + "_Prod36", false));
						return new ProductConsiderListRelation(RelationList, OrmAlias + "_Prod36");
					}
				}
				/// <summary>
				/// Named ChildRelationTJProduct rather than TJProduct, because the target type
				/// equals this type and a property named TJProduct is not available for it. It
				/// follows rows whose RootProductID equals this product's ProductID.
				/// </summary>
				public TJProductRelation ChildRelationTJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProduct","RootProductID", OrmAlias, OrmAlias + "_Chil43", false));
						return new TJProductRelation(RelationList, OrmAlias + "_Chil43");
					}
				}
				/// <summary>
				/// Going down to product items under "_TJPr44". TJProductItemRelation uses the same
				/// suffix going up, since both names start with "TJPr".
				/// </summary>
				public TJProductItemRelation TJProductItem
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProductItem","ProductID", OrmAlias, OrmAlias + "_TJPr44", false));
						return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr44");
					}
				}
				/// <summary>
				/// Going up to the grouping under "_Prod38";
				/// FetchPath.TJProduct.ProductGrouping.NonTJProduct continues under
				/// "TJProduct_Prod38_NonT37".
				/// </summary>
				public ProductGroupingRelation ProductGrouping
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductGrouping","ProductGroupingID","TJProduct","ProductGroupingID", OrmAlias, OrmAlias + "_Prod38", true));
						return new ProductGroupingRelation(RelationList, OrmAlias + "_Prod38");
					}
				}
				/// <summary>
				/// This is the parent direction of the same self-link. Chaining it again, as in
				/// ParentRelationTJProduct.ParentRelationTJProduct, keeps adding joins with aliases
				/// such as "TJProduct_Pare43_Pare43".
				/// </summary>
				public TJProductRelation ParentRelationTJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProduct","RootProductID", OrmAlias, OrmAlias + "_Pare43", true));
						return new TJProductRelation(RelationList, OrmAlias + "_Pare43");
					}
				}
			}
			public partial class TJProductItemRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.TJProductItem, or by navigation from CutPattern
				/// ("_TJPr10"), Precision ("_TJPr29"), TJProduct ("_TJPr44") or UnitOfMeasure
				/// ("_TJPr45").
				/// </summary>
				internal TJProductItemRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// TJProductItem has one child type (CutPattern) and three parents: Precision,
				/// TJProduct and UnitOfMeasure.
				/// </summary>
				public TJProductItemRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID","CutPattern","ProductItemID", OrmAlias, OrmAlias + "_CutP10", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Precision","PrecisionID","TJProductItem","PrecisionID", OrmAlias, OrmAlias + "_Prec29", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProductItem","ProductID", OrmAlias, OrmAlias + "_TJPr44", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID","TJProductItem","UnitOfMeasureID", OrmAlias, OrmAlias + "_Unit45", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, CutPattern through ProductItemID.
				/// </summary>
				public TJProductItemRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID","CutPattern","ProductItemID", OrmAlias, OrmAlias + "_CutP10", false));
						return this;
					}
				}
				/// <summary>
				/// Three parent entries, Precision, TJProduct and UnitOfMeasure, in the order All
				/// appends them after the child.
				/// </summary>
				public TJProductItemRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Precision","PrecisionID","TJProductItem","PrecisionID", OrmAlias, OrmAlias + "_Prec29", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProductItem","ProductID", OrmAlias, OrmAlias + "_TJPr44", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID","TJProductItem","UnitOfMeasureID", OrmAlias, OrmAlias + "_Unit45", true));
						return this;
					}
				}
				/// <summary>
				/// Going down to patterns under "_CutP10";
				/// FetchPath.TJProductItem.CutPattern.CutPiece continues under
				/// "TJProductItem_CutP10_CutP11".
				/// </summary>
				public CutPatternRelation CutPattern
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID","CutPattern","ProductItemID", OrmAlias, OrmAlias + "_CutP10", false));
						return new CutPatternRelation(RelationList, OrmAlias + "_CutP10");
					}
				}
				/// <summary>
				/// Going up to the precision row under "_Prec29"; FetchPath.TJProductItem.Precision
				/// continues under "TJProductItem_Prec29".
				/// </summary>
				public PrecisionRelation Precision
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Precision","PrecisionID","TJProductItem","PrecisionID", OrmAlias, OrmAlias + "_Prec29", true));
						return new PrecisionRelation(RelationList, OrmAlias + "_Prec29");
					}
				}
				/// <summary>
				/// Going up to the product under "_TJPr44". From there ParentRelationTJProduct
				/// continues the self-link, as in "TJProductItem_TJPr44_Pare43".
				/// </summary>
				public TJProductRelation TJProduct
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID","TJProductItem","ProductID", OrmAlias, OrmAlias + "_TJPr44", true));
						return new TJProductRelation(RelationList, OrmAlias + "_TJPr44");
					}
				}
				/// <summary>
				/// Going up to the unit under "_Unit45"; UnitOfMeasureRelation uses "_TJPr45" going
				/// down.
				/// </summary>
				public UnitOfMeasureRelation UnitOfMeasure
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID","TJProductItem","UnitOfMeasureID", OrmAlias, OrmAlias + "_Unit45", true));
						return new UnitOfMeasureRelation(RelationList, OrmAlias + "_Unit45");
					}
				}
			}
			public partial class UnitOfMeasureRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.UnitOfMeasure, or from
				/// TJProductItemRelation.UnitOfMeasure with an alias ending "_Unit45".
				/// </summary>
				internal UnitOfMeasureRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one child link and no parents, All and AllChildren append the same
				/// TJProductItem entry.
				/// </summary>
				public UnitOfMeasureRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID","TJProductItem","UnitOfMeasureID", OrmAlias, OrmAlias + "_TJPr45", false));
						return this;
					}
				}
				public UnitOfMeasureRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID","TJProductItem","UnitOfMeasureID", OrmAlias, OrmAlias + "_TJPr45", false));
						return this;
					}
				}
				/// <summary>
				/// UnitOfMeasure has no parents here; the object is returned as it is.
				/// </summary>
				public UnitOfMeasureRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down to product items under "_TJPr45";
				/// FetchPath.UnitOfMeasure.TJProductItem continues under "UnitOfMeasure_TJPr45".
				/// </summary>
				public TJProductItemRelation TJProductItem
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID","TJProductItem","UnitOfMeasureID", OrmAlias, OrmAlias + "_TJPr45", false));
						return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr45");
					}
				}
			}
			public partial class UserRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.User, or by navigation from ContactInformation
				/// ("_User9"), Lock ("_User22"), PermissionGroup ("_User26"),
				/// UserPermissionGroupAssignment ("_User47") or UserRoleAssignment ("_User49").
				/// </summary>
				internal UserRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// User has five child tables and no parents, so All and AllChildren add the same
				/// five entries.
				/// </summary>
				public UserRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","ContactInformation","UserID", OrmAlias, OrmAlias + "_Cont9", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","Lock","UserID", OrmAlias, OrmAlias + "_Lock22", false));
						// PermissionGroup carries a UserID column, so from User it is a child
						// link, separate from the UserPermissionGroupAssignment link below.
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","PermissionGroup","UserID", OrmAlias, OrmAlias + "_Perm26", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserPermissionGroupAssignment","UserID", OrmAlias, OrmAlias + "_User47", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserRoleAssignment","UserID", OrmAlias, OrmAlias + "_User49", false));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the same five child entries as All, in the same order; each
				/// read appends all five again.
				/// </summary>
				public UserRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","ContactInformation","UserID", OrmAlias, OrmAlias + "_Cont9", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","Lock","UserID", OrmAlias, OrmAlias + "_Lock22", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","PermissionGroup","UserID", OrmAlias, OrmAlias + "_Perm26", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserPermissionGroupAssignment","UserID", OrmAlias, OrmAlias + "_User47", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserRoleAssignment","UserID", OrmAlias, OrmAlias + "_User49", false));
						return this;
					}
				}
				/// <summary>
				/// User references no other table here, so AllParents appends nothing.
				/// </summary>
				public UserRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down under "_Cont9"; ContactInformationRelation uses "_User9" going up.
				/// </summary>
				public ContactInformationRelation ContactInformation
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","ContactInformation","UserID", OrmAlias, OrmAlias + "_Cont9", false));
						return new ContactInformationRelation(RelationList, OrmAlias + "_Cont9");
					}
				}
				/// <summary>
				/// Going down to locks under "_Lock22"; FetchPath.User.Lock continues under
				/// "User_Lock22".
				/// </summary>
				public LockRelation Lock
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","Lock","UserID", OrmAlias, OrmAlias + "_Lock22", false));
						return new LockRelation(RelationList, OrmAlias + "_Lock22");
					}
				}
				/// <summary>
				/// Going down through PermissionGroup.UserID under "_Perm26";
				/// PermissionGroupRelation uses "_User26" going up.
				/// </summary>
				public PermissionGroupRelation PermissionGroup
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","PermissionGroup","UserID", OrmAlias, OrmAlias + "_Perm26", false));
						return new PermissionGroupRelation(RelationList, OrmAlias + "_Perm26");
					}
				}
				/// <summary>
				/// Going down to group assignments under "_User47".
				/// UserPermissionGroupAssignmentRelation uses the same suffix going up, because
				/// both names start with "User".
				/// </summary>
				public UserPermissionGroupAssignmentRelation UserPermissionGroupAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserPermissionGroupAssignment","UserID", OrmAlias, OrmAlias + "_User47", false));
						return new UserPermissionGroupAssignmentRelation(RelationList, OrmAlias + "_User47");
					}
				}
				/// <summary>
				/// Going down to role assignments under "_User49";
				/// FetchPath.User.UserRoleAssignment.Role ends under "User_User49_Role48".
				/// </summary>
				public UserRoleAssignmentRelation UserRoleAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserRoleAssignment","UserID", OrmAlias, OrmAlias + "_User49", false));
						return new UserRoleAssignmentRelation(RelationList, OrmAlias + "_User49");
					}
				}
			}
			/// <summary>
			/// This is a join table between PermissionGroup and User. Both of its links are parent
			/// links.
			/// </summary>
			public partial class UserPermissionGroupAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.UserPermissionGroupAssignment, from
				/// PermissionGroupRelation ("_User46"), or from UserRelation ("_User47").
				/// </summary>
				internal UserPermissionGroupAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Two parent entries, PermissionGroup then User; AllParents appends the same two.
				/// </summary>
				public UserPermissionGroupAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","UserPermissionGroupAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm46", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserPermissionGroupAssignment","UserID", OrmAlias, OrmAlias + "_User47", true));
						return this;
					}
				}
				/// <summary>
				/// This join table has no child links here, so nothing is appended.
				/// </summary>
				public UserPermissionGroupAssignmentRelation AllChildren
				{
					get{return this;}
				}
				public UserPermissionGroupAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","UserPermissionGroupAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm46", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserPermissionGroupAssignment","UserID", OrmAlias, OrmAlias + "_User47", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the group under "_Perm46";
				/// FetchPath.UserPermissionGroupAssignment.PermissionGroup continues under
				/// "UserPermissionGroupAssignment_Perm46".
				/// </summary>
				public PermissionGroupRelation PermissionGroup
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("PermissionGroup","PermissionGroupID","UserPermissionGroupAssignment","PermissionGroupID", OrmAlias, OrmAlias + "_Perm46", true));
						return new PermissionGroupRelation(RelationList, OrmAlias + "_Perm46");
					}
				}
				/// <summary>
				/// Going up to the user under "_User47";
				/// FetchPath.UserPermissionGroupAssignment.User continues under
				/// "UserPermissionGroupAssignment_User47".
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserPermissionGroupAssignment","UserID", OrmAlias, OrmAlias + "_User47", true));
						return new UserRelation(RelationList, OrmAlias + "_User47");
					}
				}
			}
			/// <summary>
			/// This is a join table between Role and User. Both of its links are parent links.
			/// </summary>
			public partial class UserRoleAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.UserRoleAssignment, from RoleRelation ("_User48"),
				/// or from UserRelation ("_User49").
				/// </summary>
				internal UserRoleAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Two parent entries, Role then User; AllParents appends the same pair.
				/// </summary>
				public UserRoleAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","UserRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Role48", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserRoleAssignment","UserID", OrmAlias, OrmAlias + "_User49", true));
						return this;
					}
				}
				/// <summary>
				/// This join table has no child links here, so nothing is appended.
				/// </summary>
				public UserRoleAssignmentRelation AllChildren
				{
					get{return this;}
				}
				public UserRoleAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","UserRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Role48", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserRoleAssignment","UserID", OrmAlias, OrmAlias + "_User49", true));
						return this;
					}
				}
				/// <summary>
				/// Going up to the role under "_Role48"; RoleRelation uses "_User48" going down.
				/// </summary>
				public RoleRelation Role
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID","UserRoleAssignment","RoleID", OrmAlias, OrmAlias + "_Role48", true));
						return new RoleRelation(RelationList, OrmAlias + "_Role48");
					}
				}
				/// <summary>
				/// Going up to the user under "_User49"; FetchPath.UserRoleAssignment.User.Lock
				/// continues under "UserRoleAssignment_User49_Lock22".
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID","UserRoleAssignment","UserID", OrmAlias, OrmAlias + "_User49", true));
						return new UserRelation(RelationList, OrmAlias + "_User49");
					}
				}
			}
			public partial class WorkflowRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.Workflow, from ProcessToWorkflowAssignmentRelation
				/// ("_Work35"), or from WorkflowJobGroupToWorkflowJobTypeAssignmentRelation
				/// ("_Work54").
				/// </summary>
				internal WorkflowRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Workflow is referenced by ProcessToWorkflowAssignment and by
				/// WorkflowJobGroupToWorkflowJobTypeAssignment; it has no parents.
				/// </summary>
				public WorkflowRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","ProcessToWorkflowAssignment","WorkflowID", OrmAlias, OrmAlias + "_Proc35", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work54", false));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the same two child entries as All.
				/// </summary>
				public WorkflowRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","ProcessToWorkflowAssignment","WorkflowID", OrmAlias, OrmAlias + "_Proc35", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work54", false));
						return this;
					}
				}
				/// <summary>
				/// Workflow has no parent links here, so the object is returned unchanged.
				/// </summary>
				public WorkflowRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down under "_Proc35"; ProcessToWorkflowAssignmentRelation uses "_Work35"
				/// going up.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","ProcessToWorkflowAssignment","WorkflowID", OrmAlias, OrmAlias + "_Proc35", false));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc35");
					}
				}
				/// <summary>
				/// Going down under "_Work54". The same suffix is used going up, since both names
				/// start with "Work".
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work54", false));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work54");
					}
				}
			}
			public partial class WorkflowJobGroupRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.WorkflowJobGroup, or from the two assignment types,
				/// with aliases ending "_Work51" or "_Work52".
				/// </summary>
				internal WorkflowJobGroupRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Two child entries, the location assignment then the job type assignment, both
				/// joined on WorkflowJobGroupID.
				/// </summary>
				public WorkflowJobGroupRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", false));
						return this;
					}
				}
				public WorkflowJobGroupRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", false));
						return this;
					}
				}
				/// <summary>
				/// WorkflowJobGroup has no parents here; the list is unchanged.
				/// </summary>
				public WorkflowJobGroupRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down under "_Work51";
				/// FetchPath.WorkflowJobGroup.WorkflowJobGroupToJobLocationAssignment.JobLocation
				/// ends under "WorkflowJobGroup_Work51_JobL50".
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", false));
						return new WorkflowJobGroupToJobLocationAssignmentRelation(RelationList, OrmAlias + "_Work51");
					}
				}
				/// <summary>
				/// Going down under "_Work52";
				/// FetchPath.WorkflowJobGroup.WorkflowJobGroupToWorkflowJobTypeAssignment continues
				/// under "WorkflowJobGroup_Work52".
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", false));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work52");
					}
				}
			}
			public partial class WorkflowJobGroupToJobLocationAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.WorkflowJobGroupToJobLocationAssignment, from
				/// JobLocationRelation ("_Work50"), from JobToWorkflowAssignmentRelation
				/// ("_Work20"), or from WorkflowJobGroupRelation ("_Work51").
				/// </summary>
				internal WorkflowJobGroupToJobLocationAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// All appends one child entry and then two parent entries, so one read adds three
				/// joins.
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_JobT20", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobLocation","JobLocationID","WorkflowJobGroupToJobLocationAssignment","JobLocationID", OrmAlias, OrmAlias + "_JobL50", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, JobToWorkflowAssignment through
				/// WorkflowJobGroupToJobLocationAssignmentID.
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_JobT20", false));
						return this;
					}
				}
				/// <summary>
				/// Two parent entries, JobLocation then WorkflowJobGroup.
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobLocation","JobLocationID","WorkflowJobGroupToJobLocationAssignment","JobLocationID", OrmAlias, OrmAlias + "_JobL50", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", true));
						return this;
					}
				}
				/// <summary>
				/// Going down under "_JobT20"; JobToWorkflowAssignmentRelation uses "_Work20" going
				/// up.
				/// </summary>
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_JobT20", false));
						return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT20");
					}
				}
				/// <summary>
				/// Going up to the location under "_JobL50"; JobLocationRelation uses "_Work50"
				/// going down.
				/// </summary>
				public JobLocationRelation JobLocation
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("JobLocation","JobLocationID","WorkflowJobGroupToJobLocationAssignment","JobLocationID", OrmAlias, OrmAlias + "_JobL50", true));
						return new JobLocationRelation(RelationList, OrmAlias + "_JobL50");
					}
				}
				/// <summary>
				/// Going up to the group under "_Work51", the same suffix WorkflowJobGroupRelation
				/// uses going down.
				/// </summary>
				public WorkflowJobGroupRelation WorkflowJobGroup
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", true));
						return new WorkflowJobGroupRelation(RelationList, OrmAlias + "_Work51");
					}
				}
			}
			public partial class WorkflowJobGroupToWorkflowJobTypeAssignmentRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment, or by
				/// navigation from JobToWorkflowAssignment ("_Work21"), WorkflowJobGroup
				/// ("_Work52"), WorkflowJobType ("_Work53") or Workflow ("_Work54").
				/// </summary>
				internal WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// This assignment table points at three parents: WorkflowJobGroup, WorkflowJobType
				/// and Workflow. JobToWorkflowAssignment points at it as its child.
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_JobT21", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobType","WorkflowJobTypeID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work54", true));
						return this;
					}
				}
				/// <summary>
				/// AllChildren appends the single child entry, JobToWorkflowAssignment under
				/// "_JobT21".
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_JobT21", false));
						return this;
					}
				}
				/// <summary>
				/// Three parent entries: WorkflowJobGroup, WorkflowJobType, then Workflow.
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobType","WorkflowJobTypeID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", true));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work54", true));
						return this;
					}
				}
				/// <summary>
				/// Going down under "_JobT21";
				/// FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.JobToWorkflowAssignment.MaterialList
				/// ends under "WorkflowJobGroupToWorkflowJobTypeAssignment_JobT21_Mate19".
				/// </summary>
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID","JobToWorkflowAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_JobT21", false));
						return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT21");
					}
				}
				/// <summary>
				/// Going up to the group under "_Work52".
				/// </summary>
				public WorkflowJobGroupRelation WorkflowJobGroup
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", true));
						return new WorkflowJobGroupRelation(RelationList, OrmAlias + "_Work52");
					}
				}
				/// <summary>
				/// Going up to the job type under "_Work53"; WorkflowJobTypeRelation uses the same
				/// suffix going down.
				/// </summary>
				public WorkflowJobTypeRelation WorkflowJobType
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobType","WorkflowJobTypeID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", true));
						return new WorkflowJobTypeRelation(RelationList, OrmAlias + "_Work53");
					}
				}
				/// <summary>
				/// Going up to the workflow under "_Work54".
				/// </summary>
				public WorkflowRelation Workflow
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowID", OrmAlias, OrmAlias + "_Work54", true));
						return new WorkflowRelation(RelationList, OrmAlias + "_Work54");
					}
				}
			}
			public partial class WorkflowJobTypeRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.WorkflowJobType, or from the job type assignment
				/// type with an alias ending "_Work53".
				/// </summary>
				internal WorkflowJobTypeRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// With one child link and no parents, All and AllChildren append the same entry.
				/// </summary>
				public WorkflowJobTypeRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobType","WorkflowJobTypeID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", false));
						return this;
					}
				}
				public WorkflowJobTypeRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobType","WorkflowJobTypeID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", false));
						return this;
					}
				}
				/// <summary>
				/// WorkflowJobType has no parents here; nothing is appended.
				/// </summary>
				public WorkflowJobTypeRelation AllParents
				{
					get{return this;}
				}
				/// <summary>
				/// Going down under "_Work53";
				/// FetchPath.WorkflowJobType.WorkflowJobGroupToWorkflowJobTypeAssignment continues
				/// under "WorkflowJobType_Work53".
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobType","WorkflowJobTypeID","WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", false));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work53");
					}
				}
			}
			public partial class WorkOrderRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// Objects come from FetchPath.WorkOrder, or by navigation from
				/// BatchedMaterialListDetail ("_Work3"), ProductionRun ("_Work2"), Cart ("_Work6")
				/// or DropStaging ("_Work14").
				/// </summary>
				internal WorkOrderRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// WorkOrder has three child tables and one parent, ProductionRun. All adds the
				/// three children first.
				/// </summary>
				public WorkOrderRelation All
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","BatchedMaterialListDetail","WorkOrderID", OrmAlias, OrmAlias + "_Batc3", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","Cart","WorkOrderID", OrmAlias, OrmAlias + "_Cart6", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID", OrmAlias, OrmAlias + "_Drop14", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID", OrmAlias, OrmAlias + "_Prod2", true));
						return this;
					}
				}
				/// <summary>
				/// The three child entries, BatchedMaterialListDetail, Cart and DropStaging, each
				/// joined on WorkOrderID.
				/// </summary>
				public WorkOrderRelation AllChildren
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","BatchedMaterialListDetail","WorkOrderID", OrmAlias, OrmAlias + "_Batc3", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","Cart","WorkOrderID", OrmAlias, OrmAlias + "_Cart6", false));
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID", OrmAlias, OrmAlias + "_Drop14", false));
						return this;
					}
				}
				/// <summary>
				/// AllParents appends the single parent entry, ProductionRun, under "_Prod2".
				/// </summary>
				public WorkOrderRelation AllParents
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID", OrmAlias, OrmAlias + "_Prod2", true));
						return this;
					}
				}
				/// <summary>
				/// Going down under "_Batc3"; BatchedMaterialListDetailRelation uses "_Work3" going
				/// up.
				/// </summary>
				public BatchedMaterialListDetailRelation BatchedMaterialListDetail
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","BatchedMaterialListDetail","WorkOrderID", OrmAlias, OrmAlias + "_Batc3", false));
						return new BatchedMaterialListDetailRelation(RelationList, OrmAlias + "_Batc3");
					}
				}
				/// <summary>
				/// Going down to carts under "_Cart6"; FetchPath.WorkOrder.Cart continues under
				/// "WorkOrder_Cart6".
				/// </summary>
				public CartRelation Cart
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","Cart","WorkOrderID", OrmAlias, OrmAlias + "_Cart6", false));
						return new CartRelation(RelationList, OrmAlias + "_Cart6");
					}
				}
				/// <summary>
				/// Going down to staging rows under "_Drop14"; FetchPath.WorkOrder.DropStaging
				/// continues under "WorkOrder_Drop14".
				/// </summary>
				public DropStagingRelation DropStaging
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID", OrmAlias, OrmAlias + "_Drop14", false));
						return new DropStagingRelation(RelationList, OrmAlias + "_Drop14");
					}
				}
				/// <summary>
				/// Going up to the run that owns this work order, with suffix "_Prod2".
				/// ProductionRunRelation uses "_Work2" going down.
				/// </summary>
				public ProductionRunRelation ProductionRun
				{
					get
					{
						RelationList.Add(new OrmLib.DataManagerBase.Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID", OrmAlias, OrmAlias + "_Prod2", true));
						return new ProductionRunRelation(RelationList, OrmAlias + "_Prod2");
					}
				}
			}
			public partial class WorkOrderSeqRelation: OrmLib.DataManagerBase.FetchPathRelation
			{
				/// <summary>
				/// The constructor stores its arguments; the three properties below return this
				/// without appending.
				/// </summary>
				internal WorkOrderSeqRelation(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Reading All here, as in FetchPath.WorkOrderSeq.All, leaves the chain's list
				/// empty and its alias "WorkOrderSeq".
				/// </summary>
				public WorkOrderSeqRelation All
				{
					get{return this;}
				}
				public WorkOrderSeqRelation AllChildren
				{
					get{return this;}
				}
				public WorkOrderSeqRelation AllParents
				{
					get{return this;}
				}
			}
		}
	}
}
