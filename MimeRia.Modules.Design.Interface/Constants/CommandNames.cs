/*
 * Re-exposes the infrastructure command name constants under the design module's namespace.
 */
namespace MimeRia.Modules.Design.Interface.Constants
{
	public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
	{
		public CommandNames() : base(){}
	}
}
