namespace MimeRia.Infrastructure.JalriTo
{
	public partial class FetchPath
	{
		public partial class _
		{
			public partial class AppVersionRelation { public readonly P Properties = new P(); public class P { public readonly string VerID = "VerID"; } }
			public partial class ArchiCADSequenceRelation { public readonly P Properties = new P(); public class P { public readonly string SequenceID = "SequenceID"; } }
			public partial class AuthorizationPermissionsMapRelation { public readonly P Properties = new P(); public class P { public readonly string AuthorizationPermissionsMapID = "AuthorizationPermissionsMapID"; } }
			public partial class AuthorizationTypeRelation { public readonly P Properties = new P(); public class P { public readonly string AuthorizationTypeID = "AuthorizationTypeID"; } }
			public partial class BatchedMaterialListDetailRelation { public readonly P Properties = new P(); public class P { public readonly string BatchedMaterialListDetailID = "BatchedMaterialListDetailID"; } }
			public partial class CartRelation { public readonly P Properties = new P(); public class P { public readonly string CartID = "CartID"; } }
			public partial class ConcreteJobToProcessAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string ConcreteJobToProcessAssignmentID = "ConcreteJobToProcessAssignmentID "; } }
			public partial class ConcreteProcessToProcessAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string ConcreteProcessToProcessAssignmentID = "ConcreteProcessToProcessAssignmentID"; } }
			public partial class ConfigValidationRelation { public readonly P Properties = new P(); public class P { public readonly string ID = "ID"; } }
			public partial class ContactInformationRelation { public readonly P Properties = new P(); public class P { public readonly string ContactInformationID = "ContactInformationID"; } }
			public partial class CutOperationRelation { public readonly P Properties = new P(); public class P { public readonly string CutOperationID = "CutOperationID"; } }
			public partial class CutOperationSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class CutPatternRelation { public readonly P Properties = new P(); public class P { public readonly string CutPatternID = "CutPatternID"; } }
			public partial class CutPieceRelation { public readonly P Properties = new P(); public class P { public readonly string CutPieceID = "CutPieceID"; } }
			public partial class CutTypeRelation { public readonly P Properties = new P(); public class P { public readonly string CutTypeID = "CutTypeID"; } }
			public partial class DropStagingRelation { public readonly P Properties = new P(); public class P { public readonly string DropItemID = "DropItemID"; } }
			public partial class GainReportXrefRelation { public readonly P Properties = new P(); public class P { public readonly string ID = "ID"; } }
			public partial class InventoryStagingRelation { public readonly P Properties = new P(); public class P { public readonly string InventoryStagingID = "InventoryStagingID"; } }
			public partial class JobLocationRelation { public readonly P Properties = new P(); public class P { public readonly string JobLocationID = "JobLocationID"; } }
			public partial class JobToWorkflowAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string JobToWorkflowAssignmentID = "JobToWorkflowAssignmentID"; } }
			public partial class LocationRelation { public readonly P Properties = new P(); public class P { public readonly string LocationID = "LocationID"; } }
			public partial class LockRelation { public readonly P Properties = new P(); public class P { public readonly string LockID = "LockID"; } }
			public partial class MarkOperationRelation { public readonly P Properties = new P(); public class P { public readonly string MarkOperationID = "MarkOperationID"; } }
			public partial class MarkOperationSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class MarkTypeRelation { public readonly P Properties = new P(); public class P { public readonly string MarkTypeID = "MarkTypeID"; } }
			public partial class MaterialListRelation { public readonly P Properties = new P(); public class P { public readonly string MaterialListID = "MaterialListID"; } }
			public partial class MaterialListDetailRelation { public readonly P Properties = new P(); public class P { public readonly string MaterialListDetailID = "MaterialListDetailID"; } }
			public partial class MaterialListDetailReportRelation { public readonly P Properties = new P(); public class P { public readonly string MaterialListDetailReportID = "MaterialListDetailReportID"; } }
			public partial class MaterialListDetailSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class MaterialListSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class NonTJProductRelation { public readonly P Properties = new P(); public class P { public readonly string NonTJProductID = "NonTJProductID"; } }
			public partial class NonTJProductItemRelation { public readonly P Properties = new P(); public class P { public readonly string ProductItemID = "ProductItemID"; } }
			public partial class OutfeedOptimizationRelation { public readonly P Properties = new P(); public class P { public readonly string OutfeedOptimizationID = "OutfeedOptimizationID"; } }
			public partial class PermissionGroupRelation { public readonly P Properties = new P(); public class P { public readonly string PermissionGroupID = "PermissionGroupID"; } }
			public partial class PermissionGroupRoleAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string PermissionGroupRoleAssignmentID = "PermissionGroupRoleAssignmentID"; } }
			public partial class PrecisionRelation { public readonly P Properties = new P(); public class P { public readonly string PrecisionID = "PrecisionID"; } }
			public partial class ProcessRelation { public readonly P Properties = new P(); public class P { public readonly string ProcessID = "ProcessID"; } }
			public partial class ProcessGroupRelation { public readonly P Properties = new P(); public class P { public readonly string ProcessGroupID = "ProcessGroupID"; } }
			public partial class ProcessGroupToProcessAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string ProcessGroupToProcessAssignmentID = "ProcessGroupToProcessAssignmentID"; } }
			public partial class ProcessStatusRelation { public readonly P Properties = new P(); public class P { public readonly string ProcessStatusID = "ProcessStatusID"; } }
			public partial class ProcessToProcessAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string ProcessToProcessAssignmentID = "ProcessToProcessAssignmentID"; } }
			public partial class ProcessToWorkflowAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string ProcessToWorkflowAssignmentID = "ProcessToWorkflowAssignmentID"; } }
			public partial class ProductConsiderListRelation { public readonly P Properties = new P(); public class P { public readonly string ProductID = "ProductID"; } }
			public partial class ProductGroupingRelation { public readonly P Properties = new P(); public class P { public readonly string ProductGroupingID = "ProductGroupingID"; } }
			public partial class ProductionRunRelation { public readonly P Properties = new P(); public class P { public readonly string ProductionRunID = "ProductionRunID"; } }
			public partial class ProductionRunSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class ProductSeriesRelation { public readonly P Properties = new P(); public class P { public readonly string ProductSeriesID = "ProductSeriesID"; } }
			public partial class ProjectRelation { public readonly P Properties = new P(); public class P { public readonly string ProjectID = "ProjectID"; } }
			public partial class ProjectGroupingRelation { public readonly P Properties = new P(); public class P { public readonly string Uid = "Uid"; } }
			public partial class ProjectGroupingSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class ProjectSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class RoleRelation { public readonly P Properties = new P(); public class P { public readonly string RoleID = "RoleID"; } }
			public partial class SessionSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class SiteRelation { public readonly P Properties = new P(); public class P { public readonly string SiteID = "SiteID"; } }
			public partial class SiteSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
			public partial class StateRelation { public readonly P Properties = new P(); public class P { public readonly string StateID = "StateID"; } }
			public partial class StatusRelation { public readonly P Properties = new P(); public class P { public readonly string StatusID = "StatusID"; } }
			public partial class TJProductRelation { public readonly P Properties = new P(); public class P { public readonly string ProductID = "ProductID"; } }
			public partial class TJProductItemRelation { public readonly P Properties = new P(); public class P { public readonly string ProductItemID = "ProductItemID"; } }
			public partial class UnitOfMeasureRelation { public readonly P Properties = new P(); public class P { public readonly string UnitOfMeasureID = "UnitOfMeasureID"; } }
			public partial class UserRelation { public readonly P Properties = new P(); public class P { public readonly string UserID = "UserID"; } }
			public partial class UserPermissionGroupAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string UserPermissionGroupAssignmentID = "UserPermissionGroupAssignmentID"; } }
			public partial class UserRoleAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string UserRoleAssignmentID = "UserRoleAssignmentID"; } }
			public partial class WorkflowRelation { public readonly P Properties = new P(); public class P { public readonly string WorkflowID = "WorkflowID"; } }
			public partial class WorkflowJobGroupRelation { public readonly P Properties = new P(); public class P { public readonly string WorkflowJobGroupID = "WorkflowJobGroupID"; } }
			public partial class WorkflowJobGroupToJobLocationAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string WorkflowJobGroupToJobLocationAssignmentID = "WorkflowJobGroupToJobLocationAssignmentID"; } }
			public partial class WorkflowJobGroupToWorkflowJobTypeAssignmentRelation { public readonly P Properties = new P(); public class P { public readonly string WorkflowJobGroupToWorkflowJobTypeAssignmentID = "WorkflowJobGroupToWorkflowJobTypeAssignmentID"; } }
			public partial class WorkflowJobTypeRelation { public readonly P Properties = new P(); public class P { public readonly string WorkflowJobTypeID = "WorkflowJobTypeID"; } }
			public partial class WorkOrderRelation { public readonly P Properties = new P(); public class P { public readonly string WorkOrderID = "WorkOrderID"; } }
			public partial class WorkOrderSeqRelation { public readonly P Properties = new P(); public class P { public readonly string sequence = "sequence"; } }
		}
	}
}
