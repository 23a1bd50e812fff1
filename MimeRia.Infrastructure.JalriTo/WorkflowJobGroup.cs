/*
 * Concrete WorkflowJobGroup wrapper whose internal constructor only forwards the data context and
 * row to WorkflowJobGroupOrmTemplate.
 */
namespace MimeRia.Infrastructure.JalriTo {
	using System.Data;
	using System.Data.SqlTypes;
	using OrmLib;
	
	public class WorkflowJobGroup : WorkflowJobGroupOrmTemplate {
		internal WorkflowJobGroup(DataManager dataContext, DataRow row) : base(dataContext, row) {}
    }
}
