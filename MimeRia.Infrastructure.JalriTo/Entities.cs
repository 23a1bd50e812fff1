/*
 * Concrete entity types, each a subclass of its OrmTemplate base that adds only a constructor. The
 * constructor takes the shared data context and one DataRow and passes both to the base unchanged,
 * so the wrapper works on that row through whatever the base does with it. Every constructor is
 * internal, so only code in this assembly can create instances.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The class is public and unsealed, but a subclass in another assembly has no accessible
	/// constructor to chain to. In practice only this assembly can derive from it.
	/// </summary>
	public class ProcessToWorkflowAssignment : ProcessToWorkflowAssignmentOrmTemplate
	{
		/// <summary>
		/// Neither argument is checked here, so a null context or a row from another table passes
		/// straight to the base.
		/// </summary>
		internal ProcessToWorkflowAssignment(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProductConsiderList : ProductConsiderListOrmTemplate
	{
		internal ProductConsiderList(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProductGrouping : ProductGroupingOrmTemplate
	{
		internal ProductGrouping(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProductionRun : ProductionRunOrmTemplate
	{
		internal ProductionRun(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProductionRunSeq : ProductionRunSeqOrmTemplate
	{
		internal ProductionRunSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProductSeries : ProductSeriesOrmTemplate
	{
		internal ProductSeries(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class Project : ProjectOrmTemplate
	{
		internal Project(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProjectGrouping : ProjectGroupingOrmTemplate
	{
		internal ProjectGrouping(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProjectGroupingSeq : ProjectGroupingSeqOrmTemplate
	{
		internal ProjectGroupingSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class ProjectSeq : ProjectSeqOrmTemplate
	{
		internal ProjectSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	/// <summary>
	/// These declarations add no members, so each column or relation property comes from the base
	/// type named after the class.
	/// </summary>
	public class Role : RoleOrmTemplate
	{
		internal Role(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class SessionSeq : SessionSeqOrmTemplate
	{
		internal SessionSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class Site : SiteOrmTemplate
	{
		internal Site(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class SiteSeq : SiteSeqOrmTemplate
	{
		internal SiteSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	/// <summary>
	/// Inside CutOperationOrmTemplate and its subclasses, the simple name State binds to that
	/// class's string State property before this type. Code there must use this type's full name,
	/// as the MaterialListDetail relation there already does for its own type.
	/// </summary>
	public class State : StateOrmTemplate
	{
		internal State(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class Status : StatusOrmTemplate
	{
		internal Status(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class TJProduct : TJProductOrmTemplate
	{
		internal TJProduct(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class TJProductItem : TJProductItemOrmTemplate
	{
		internal TJProductItem(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class UnitOfMeasure : UnitOfMeasureOrmTemplate
	{
		internal UnitOfMeasure(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class User : UserOrmTemplate
	{
		internal User(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class UserPermissionGroupAssignment : UserPermissionGroupAssignmentOrmTemplate
	{
		internal UserPermissionGroupAssignment(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class UserRoleAssignment : UserRoleAssignmentOrmTemplate
	{
		internal UserRoleAssignment(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class WorkflowJobGroupToJobLocationAssignment : WorkflowJobGroupToJobLocationAssignmentOrmTemplate
	{
		internal WorkflowJobGroupToJobLocationAssignment(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class WorkflowJobGroupToWorkflowJobTypeAssignment : WorkflowJobGroupToWorkflowJobTypeAssignmentOrmTemplate
	{
		internal WorkflowJobGroupToWorkflowJobTypeAssignment(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class WorkflowJobType : WorkflowJobTypeOrmTemplate
	{
		internal WorkflowJobType(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	public class WorkOrder : WorkOrderOrmTemplate
	{
		internal WorkOrder(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
	/// <summary>
	/// Relation getters such as the one in CutOperationOrmTemplate build a new wrapper on each
	/// read, so two wrappers over one row are different objects. Compare rows or keys, not wrapper
	/// references.
	/// </summary>
	public class WorkOrderSeq : WorkOrderSeqOrmTemplate
	{
		internal WorkOrderSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW) { }
	}
}
