/*
 * Collection types for the entity tables. Each one is an empty subclass of its matching
 * OrmTemplate base, so every member and behaviour comes from that base. These names only give each
 * base a concrete, non-abstract type that can be instantiated.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// No constructor is declared, so the compiler supplies a public parameterless one. This
	/// compiles only because the base has an accessible parameterless constructor. Any code can
	/// create these collections, unlike the entity types, whose constructors are internal.
	/// </summary>
	public class ProcessToProcessAssignmentCollection : ProcessToProcessAssignmentCollectionOrmTemplate { }
	public class ProcessToWorkflowAssignmentCollection : ProcessToWorkflowAssignmentCollectionOrmTemplate { }
	public class ProductConsiderListCollection : ProductConsiderListCollectionOrmTemplate { }
	public class ProductGroupingCollection : ProductGroupingCollectionOrmTemplate { }
	public class ProductionRunCollection : ProductionRunCollectionOrmTemplate { }
	public class ProductionRunSeqCollection : ProductionRunSeqCollectionOrmTemplate { }
	public class ProductSeriesCollection : ProductSeriesCollectionOrmTemplate { }
	public class ProjectCollection : ProjectCollectionOrmTemplate { }
	public class ProjectGroupingCollection : ProjectGroupingCollectionOrmTemplate { }
	public class ProjectGroupingSeqCollection : ProjectGroupingSeqCollectionOrmTemplate { }
	public class ProjectSeqCollection : ProjectSeqCollectionOrmTemplate { }
	/// <summary>
	/// These declarations add nothing of their own, so a member added to one class affects only
	/// that collection. A change meant for every collection type belongs in the bases.
	/// </summary>
	public class RoleCollection : RoleCollectionOrmTemplate { }
	public class SessionSeqCollection : SessionSeqCollectionOrmTemplate { }
	public class SiteCollection : SiteCollectionOrmTemplate { }
	public class SiteSeqCollection : SiteSeqCollectionOrmTemplate { }
	public class StateCollection : StateCollectionOrmTemplate { }
	public class StatusCollection : StatusCollectionOrmTemplate { }
	public class TJProductCollection : TJProductCollectionOrmTemplate { }
	public class TJProductItemCollection : TJProductItemCollectionOrmTemplate { }
	public class UnitOfMeasureCollection : UnitOfMeasureCollectionOrmTemplate { }
	public class UserCollection : UserCollectionOrmTemplate { }
	public class UserPermissionGroupAssignmentCollection : UserPermissionGroupAssignmentCollectionOrmTemplate { }
	public class UserRoleAssignmentCollection : UserRoleAssignmentCollectionOrmTemplate { }
	public class WorkflowCollection : WorkflowCollectionOrmTemplate { }
	public class WorkflowJobGroupCollection : WorkflowJobGroupCollectionOrmTemplate { }
	public class WorkflowJobGroupToJobLocationAssignmentCollection : WorkflowJobGroupToJobLocationAssignmentCollectionOrmTemplate { }
	public class WorkflowJobGroupToWorkflowJobTypeAssignmentCollection : WorkflowJobGroupToWorkflowJobTypeAssignmentCollectionOrmTemplate { }
	public class WorkflowJobTypeCollection : WorkflowJobTypeCollectionOrmTemplate { }
	public class WorkOrderCollection : WorkOrderCollectionOrmTemplate { }
	/// <summary>
	/// Each class here is public and unsealed, so code in other assemblies may derive from it.
	/// </summary>
	public class WorkOrderSeqCollection : WorkOrderSeqCollectionOrmTemplate { }
}
