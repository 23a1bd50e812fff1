using System;

namespace MimeRia.Infrastructure.Interface.Services
{
    /// <summary>The data that an event-broker topic carries (a job id, a job collection, a list of jobs).</summary>
    public class EventBrokerArgs : EventArgs
    {
        private readonly object data;
        public object Data { get { return data; } }
        public EventBrokerArgs(object data)
        {
            this.data = data;
        }
    }

    /// <summary>A subscriber of an event-broker topic: the topic and what it carries.</summary>
    public delegate void EventBrokerHandler(string eventName, EventBrokerArgs args);

    public partial interface IiLevelShellService
    {
        /// <summary>Shows the items of the context menus of that group whose VisibleGroups name the node type, and hides the rest.</summary>
        void EnableContextMenus(string groupName, string visibleGroup);
    }

    public partial interface RenvoRaConfigService
    {
        /// <summary>The number of pieces in a unit of the stock product.</summary>
        int GetUnitSize(string productId);
    }
}

namespace MimeRia.Infrastructure.Interface
{
    public partial class bribeLioWorkItem
    {
        /// <summary>Executes the command of that name, as its menu item would.</summary>
        public void Fire(string commandName)
        {
            Commands[commandName].Execute();
        }
    }
}
