/*
 * Declares four empty classes for this module's name constants; none has any members.
 */
namespace MimeRia.Modules.LockManager.Constants
{
	public class EventTopicNames
	{
	}

	public class CommandNames
	{
	}

	public class UIExtensionSiteNames
	{
	}

	public class WorkspaceNames
	{
	}
}
