// Stand-in for CAB: commands, the invoker adapters that fire them, and the adapter map service.
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;

namespace Microsoft.Practices.CompositeUI.Commands
{
    public enum CommandStatus { Enabled, Disabled, Unavailable }

    /// <summary>
    /// A named command: its [CommandHandler] methods run on Execute (with the command as sender) while it is enabled.
    /// Invokers (menu items, tool strip items, buttons) fire it through the adapter mapped to their type.
    /// </summary>
    public class Command
    {
        readonly WorkItem workItem;
        readonly List<CommandAdapter> adapters = new List<CommandAdapter>();
        CommandStatus status;

        internal Command(string name, WorkItem workItem) { Name = name; this.workItem = workItem; }

        public string Name { get; }
        public event EventHandler ExecuteAction;
        /// <summary>Raised when Status changes, so adapters can show it on their invokers.</summary>
        public event EventHandler Changed;

        public CommandStatus Status
        {
            get { return status; }
            set { if (status != value) { status = value; Changed?.Invoke(this, EventArgs.Empty); } }
        }

        public void Execute()
        {
            if (status == CommandStatus.Enabled) ExecuteAction?.Invoke(this, EventArgs.Empty);
        }

        public void AddInvoker(object invoker, string eventName)
        {
            var map = workItem.Services.Get<ICommandAdapterMapService>(true);
            var adapter = map.CreateAdapter(invoker.GetType());
            if (adapter == null) throw new ArgumentException("No command adapter is registered for " + invoker.GetType().FullName + ".", nameof(invoker));
            adapter.AddInvoker(invoker, eventName);
            adapter.BindCommand(this);
            adapters.Add(adapter);
        }

        public void RemoveInvoker(object invoker, string eventName)
        {
            foreach (var a in adapters) a.RemoveInvoker(invoker, eventName);
        }
    }

    /// <summary>Commands by name. A name not found here or in the parents is made in the root, so handlers and invokers meet.</summary>
    public class CommandCollection
    {
        readonly WorkItem owner;
        readonly Dictionary<string, Command> commands = new Dictionary<string, Command>();

        internal CommandCollection(WorkItem owner) { this.owner = owner; }

        public Command this[string name] => Find(name) ?? owner.RootWorkItem.Commands.Make(name);

        public bool Contains(string name) => Find(name) != null;

        Command Find(string name)
        {
            for (var w = owner; w != null; w = w.Parent)
                if (w.Commands.commands.TryGetValue(name, out Command c)) return c;
            return null;
        }

        Command Make(string name)
        {
            var c = new Command(name, owner);
            commands.Add(name, c);
            return c;
        }
    }

    /// <summary>Connects invokers to a command: it fires the command when an invoker's event is raised, and shows the command's status.</summary>
    public abstract class CommandAdapter
    {
        public event EventHandler ExecuteCommand;
        public abstract void AddInvoker(object invoker, string eventName);
        public abstract void RemoveInvoker(object invoker, string eventName);

        public virtual void BindCommand(Command command)
        {
            ExecuteCommand += (s, e) => command.Execute();
            command.Changed += (s, e) => OnCommandChanged(command);
            OnCommandChanged(command);
        }

        protected virtual void OnCommandChanged(Command command) { }
        protected virtual void FireCommand() => ExecuteCommand?.Invoke(this, EventArgs.Empty);
    }

    /// <summary>Fires the command on a named event of each invoker of type TInvoker.</summary>
    public class EventCommandAdapter<TInvoker> : CommandAdapter where TInvoker : class
    {
        readonly List<KeyValuePair<TInvoker, string>> hooked = new List<KeyValuePair<TInvoker, string>>();
        readonly List<Delegate> handlers = new List<Delegate>();

        protected IEnumerable<TInvoker> Invokers { get { foreach (var kv in hooked) yield return kv.Key; } }

        public override void AddInvoker(object invoker, string eventName)
        {
            var i = (TInvoker)invoker;
            EventInfo e = i.GetType().GetEvent(eventName) ?? throw new ArgumentException("The invoker has no event " + eventName + ".", nameof(eventName));
            var handler = Delegate.CreateDelegate(e.EventHandlerType, this, typeof(EventCommandAdapter<TInvoker>).GetMethod(nameof(OnInvokerEvent), BindingFlags.NonPublic | BindingFlags.Instance));
            e.AddEventHandler(i, handler);
            hooked.Add(new KeyValuePair<TInvoker, string>(i, eventName));
            handlers.Add(handler);
        }

        public override void RemoveInvoker(object invoker, string eventName)
        {
            int n = hooked.FindIndex(kv => ReferenceEquals(kv.Key, invoker) && kv.Value == eventName);
            if (n < 0) return;
            invoker.GetType().GetEvent(eventName).RemoveEventHandler(invoker, handlers[n]);
            hooked.RemoveAt(n);
            handlers.RemoveAt(n);
        }

        void OnInvokerEvent(object sender, EventArgs e) => FireCommand();
    }

    /// <summary>Which adapter type serves an invoker type (its base types included).</summary>
    public interface ICommandAdapterMapService
    {
        void Register(Type invokerType, Type adapterType);
        CommandAdapter CreateAdapter(Type invokerType);
    }

    public class CommandAdapterMapService : ICommandAdapterMapService
    {
        readonly Dictionary<Type, Type> map = new Dictionary<Type, Type>();

        public void Register(Type invokerType, Type adapterType) => map[invokerType] = adapterType;

        public CommandAdapter CreateAdapter(Type invokerType)
        {
            for (var t = invokerType; t != null; t = t.BaseType)
                if (map.TryGetValue(t, out Type a)) return (CommandAdapter)Activator.CreateInstance(a);
            return null;
        }
    }
}

namespace Microsoft.Practices.CompositeUI.WinForms
{
    using Microsoft.Practices.CompositeUI.Commands;

    /// <summary>Tool strip items (menu items, buttons) as invokers: enabled while the command is, hidden while it is unavailable.</summary>
    public class ToolStripItemCommandAdapter : EventCommandAdapter<ToolStripItem>
    {
        protected override void OnCommandChanged(Command command)
        {
            bool unavailable = command.Status == CommandStatus.Unavailable;
            foreach (var i in Invokers) { i.Enabled = command.Status == CommandStatus.Enabled; if (unavailable || hidden) i.Available = !unavailable; }
            hidden = unavailable;
        }

        bool hidden;
    }

    /// <summary>Controls (buttons) as invokers: enabled while the command is, hidden while it is unavailable.</summary>
    public class ControlCommandAdapter : EventCommandAdapter<Control>
    {
        protected override void OnCommandChanged(Command command)
        {
            bool unavailable = command.Status == CommandStatus.Unavailable;
            foreach (var i in Invokers) { i.Enabled = command.Status == CommandStatus.Enabled; if (unavailable || hidden) i.Visible = !unavailable; }
            hidden = unavailable;
        }

        bool hidden;
    }
}
