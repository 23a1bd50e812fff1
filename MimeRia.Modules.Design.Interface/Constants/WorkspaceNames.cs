/*
 * Re-exposes the infrastructure workspace name constants under the design module's namespace.
 */
namespace MimeRia.Modules.Design.Interface.Constants
{
	public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
	{
		public WorkspaceNames() : base(){}
	}
}
