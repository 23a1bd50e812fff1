// Stand-in for CAB: the attributes that mark injection points, smart parts, event topics and command handlers.
using System;

namespace Microsoft.Practices.ObjectBuilder
{
    /// <summary>The constructor that building a class uses.</summary>
    [AttributeUsage(AttributeTargets.Constructor)]
    public class InjectionConstructorAttribute : Attribute { }

    /// <summary>A property or parameter that gets a newly built object.</summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Parameter | AttributeTargets.Field)]
    public class CreateNewAttribute : Attribute { }
}

namespace Microsoft.Practices.CompositeUI
{
    /// <summary>A property or parameter that gets a service found through the work item chain (or the work item itself).</summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Parameter)]
    public class ServiceDependencyAttribute : Attribute { }
}

namespace Microsoft.Practices.CompositeUI.SmartParts
{
    /// <summary>A control that is built into its work item when a control holding it is.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class SmartPartAttribute : Attribute { }
}

namespace Microsoft.Practices.CompositeUI.Commands
{
    [AttributeUsage(AttributeTargets.Method, AllowMultiple = true)]
    public class CommandHandlerAttribute : Attribute
    {
        public CommandHandlerAttribute(string commandName) { CommandName = commandName; }
        public string CommandName { get; }
    }
}

namespace Microsoft.Practices.CompositeUI.EventBroker
{
    /// <summary>Who hears a publication: subscribers in the publisher's work item, or all.</summary>
    public enum PublicationScope { Global, WorkItem }

    /// <summary>Where a subscriber runs: on the publisher's thread, the UI thread, or a pool thread.</summary>
    public enum ThreadOption { Publisher, UserInterface, BackgroundThread }

    [AttributeUsage(AttributeTargets.Event, AllowMultiple = true)]
    public class EventPublicationAttribute : Attribute
    {
        public EventPublicationAttribute(string topic, PublicationScope scope) { Topic = topic; Scope = scope; }
        public string Topic { get; }
        public PublicationScope Scope { get; }
    }

    [AttributeUsage(AttributeTargets.Method, AllowMultiple = true)]
    public class EventSubscriptionAttribute : Attribute
    {
        public EventSubscriptionAttribute(string topic) : this(topic, ThreadOption.Publisher) { }
        public EventSubscriptionAttribute(string topic, ThreadOption thread) { Topic = topic; Thread = thread; }
        public string Topic { get; }
        public ThreadOption Thread { get; }
    }
}
