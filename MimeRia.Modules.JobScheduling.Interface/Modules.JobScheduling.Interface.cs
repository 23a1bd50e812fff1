using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.JobScheduling.Interface.Constants
{
    /// <summary>
    /// 应用中使用的事件主题名称。
    /// </summary>
    public class EventTopicNames : Infrastructure.Interface.Constants.EventTopicNames
    {
    }

    /// <summary>
    /// 应用中使用的工作区名称。
    /// </summary>
    public class WorkspaceNames : Infrastructure.Interface.Constants.WorkspaceNames
    {
    }

    /// <summary>
    /// 应用中使用的界面扩展站点名称。
    /// </summary>
    public class UIExtensionSiteNames : Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }

    /// <summary>
    /// 应用中所使用的命令名称定义。
    /// </summary>
    public class CommandNames : Infrastructure.Interface.Constants.CommandNames
    {
    }
}
