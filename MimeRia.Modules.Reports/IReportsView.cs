namespace MimeRia.Modules.Reports
{
    /// <summary>The Reports dialog, as its presenter sees it.</summary>
    public interface IReportsView
    {
    }

    /// <summary>A selector tab of the Reports dialog, as its presenter sees it.</summary>
    public interface IReportsSelector
    {
    }
}

namespace MimeRia.Modules.Reports.Interface.Constants
{
    public class CommandNames { }
    public class EventTopicNames { }
    public class UIExtensionSiteNames { }
    public class WorkspaceNames { }
}
