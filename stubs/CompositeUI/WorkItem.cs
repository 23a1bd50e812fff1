// Stand-in for CAB: the work item, its collections and services, and the controlled work item.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.Collections;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.Utility;

namespace Microsoft.Practices.CompositeUI
{
    /// <summary>
    /// A unit of the application: holds items, smart parts, child work items, workspaces and services.
    /// Objects added to it are built here: dependencies injected, events, subscriptions and command handlers wired.
    /// Services, work items, workspaces, sites and commands are also found through the parent chain.
    /// </summary>
    public class WorkItem
    {
        readonly Dictionary<object, List<Action>> wired = new Dictionary<object, List<Action>>(ReferenceComparer.Instance);

        public WorkItem()
        {
            Services = new ServiceCollection(this);
            Items = new ManagedObjectCollection<object>(this, null);
            SmartParts = new ManagedObjectCollection<object>(this, null);
            WorkItems = new ManagedObjectCollection<WorkItem>(this, w => w.WorkItems);
            Workspaces = new ManagedObjectCollection<IWorkspace>(this, w => w.Workspaces);
            Commands = new CommandCollection(this);
            UIExtensionSites = new UIExtensionSiteCollection(this);
        }

        public WorkItem Parent { get; private set; }
        public WorkItem RootWorkItem => Parent == null ? this : Parent.RootWorkItem;
        public ServiceCollection Services { get; }
        public ManagedObjectCollection<object> Items { get; }
        public ManagedObjectCollection<object> SmartParts { get; }
        public ManagedObjectCollection<WorkItem> WorkItems { get; }
        public ManagedObjectCollection<IWorkspace> Workspaces { get; }
        public CommandCollection Commands { get; }
        public UIExtensionSiteCollection UIExtensionSites { get; }
        public State State { get; } = new State();
        /// <summary>Topics are shared by the whole tree; the scope of a publication decides who hears it.</summary>
        public EventTopicCollection EventTopics => Parent == null ? topics ?? (topics = new EventTopicCollection()) : RootWorkItem.EventTopics;
        EventTopicCollection topics;

        /// <summary>Called once the work item is built into its parent (ControlledWorkItem makes its controller here).</summary>
        internal virtual void OnBuiltUp() { }

        /// <summary>Creates an object of the type: [InjectionConstructor] (else the only or the parameterless constructor), its parameters resolved here.</summary>
        internal object Create(Type type)
        {
            var ctors = type.GetConstructors();
            var ctor = Array.Find(ctors, c => c.IsDefined(typeof(Microsoft.Practices.ObjectBuilder.InjectionConstructorAttribute), false))
                ?? (ctors.Length == 1 ? ctors[0] : type.GetConstructor(Type.EmptyTypes));
            if (ctor == null) throw new InvalidOperationException("No constructor to build " + type.FullName + " with.");
            var ps = ctor.GetParameters();
            var args = new object[ps.Length];
            for (int i = 0; i < ps.Length; i++)
                args[i] = ps[i].IsDefined(typeof(Microsoft.Practices.ObjectBuilder.CreateNewAttribute), false)
                    ? CreateNew(ps[i].ParameterType)
                    : ResolveService(ps[i].ParameterType, ps[i].IsDefined(typeof(ServiceDependencyAttribute), false) || Services.Get(ps[i].ParameterType) != null)
                      ?? CreateNew(ps[i].ParameterType);
            return Reflect.Invoke(() => ctor.Invoke(args));
        }

        object CreateNew(Type type)
        {
            object o = Create(type);
            if (o is WorkItem w) WorkItems.Add(w); else Items.Add(o);
            return o;
        }

        internal object ResolveService(Type type, bool required)
        {
            object s = Services.Get(type);
            if (s == null && type.IsInstanceOfType(this)) s = this;
            // A required service that cannot be found throws InvalidOperationException in this
            // stub, while CAB throws its ServiceMissingException.
            if (s == null && required) throw new InvalidOperationException("The service " + type.FullName + " is not available.");
            return s;
        }

        internal bool IsBuilt(object item) => wired.ContainsKey(item);
        static readonly System.Runtime.CompilerServices.ConditionalWeakTable<object, WorkItem> builtAnywhere = new System.Runtime.CompilerServices.ConditionalWeakTable<object, WorkItem>();

        /// <summary>Injects [ServiceDependency]/[CreateNew] properties, wires publications, subscriptions and command handlers, and takes in a control's workspaces and smart parts.</summary>
        internal void BuildUp(object item)
        {
            if (item == null || wired.ContainsKey(item)) return;
            var undo = new List<Action>();
            wired[item] = undo;
            builtAnywhere.Remove(item);
            builtAnywhere.Add(item, this);
            if (item is WorkItem child && child != this)
            {
                if (child.Parent == null) child.Parent = this;
                child.BuildUp(child);
                child.OnBuiltUp();
                return;
            }
            foreach (var p in item.GetType().GetProperties())
            {
                if (!p.CanWrite) continue;
                if (p.IsDefined(typeof(ServiceDependencyAttribute), true)) Reflect.Invoke(() => p.SetValue(item, ResolveService(p.PropertyType, true), null));
                else if (p.IsDefined(typeof(Microsoft.Practices.ObjectBuilder.CreateNewAttribute), true)) Reflect.Invoke(() => p.SetValue(item, CreateNew(p.PropertyType), null));
            }
            foreach (var e in item.GetType().GetEvents())
                foreach (EventPublicationAttribute a in e.GetCustomAttributes(typeof(EventPublicationAttribute), true))
                    undo.Add(EventTopics[a.Topic].AddPublication(item, e, this, a.Scope));
            foreach (var m in item.GetType().GetMethods())
            {
                foreach (EventSubscriptionAttribute a in m.GetCustomAttributes(typeof(EventSubscriptionAttribute), true))
                    undo.Add(EventTopics[a.Topic].AddSubscription(item, m, this, a.Thread));
                foreach (CommandHandlerAttribute a in m.GetCustomAttributes(typeof(CommandHandlerAttribute), true))
                {
                    var command = Commands[a.CommandName];
                    var handler = (EventHandler)Delegate.CreateDelegate(typeof(EventHandler), item, m);
                    command.ExecuteAction += handler;
                    undo.Add(() => command.ExecuteAction -= handler);
                }
            }
            if (item is Control control) TakeInChildren(control);
        }

        readonly HashSet<Control> watched = new HashSet<Control>();

        void TakeInChildren(Control control, bool late = false)
        {
            // A tab page shown after being hidden is taken in then.
            if (control is TabControl && watched.Add(control)) control.ControlAdded += (s, e) => TakeIn(e.Control, true);
            var children = new Control[control.Controls.Count];
            control.Controls.CopyTo(children, 0);
            foreach (var c in children) TakeIn(c, late);
        }

        void TakeIn(Control c, bool late)
        {
            if (c is IWorkspace ws && !string.IsNullOrEmpty(c.Name) && !Workspaces.Contains(c.Name)) Workspaces.Add(ws, c.Name);
            if (c.GetType().IsDefined(typeof(SmartPartAttribute), true) && !IsBuilt(c))
            {
                // A smart part that another work item built and a workspace shows stays that work item's.
                if (!late || !builtAnywhere.TryGetValue(c, out _)) SmartParts.Add(c);
            }
            else TakeInChildren(c, late);
        }

        /// <summary>Unwires what BuildUp wired for the item.</summary>
        internal void TearDown(object item)
        {
            if (!wired.TryGetValue(item, out var undo)) return;
            wired.Remove(item);
            foreach (var a in undo) a();
        }
    }

    /// <summary>A work item run by a controller that it builds when it is added.</summary>
    public class ControlledWorkItem<TController> : WorkItem
    {
        public TController Controller { get; private set; }

        internal override void OnBuiltUp() => Controller = Items.AddNew<TController>();
    }

    /// <summary>Named values kept by a work item; a missing key reads as null.</summary>
    public class State
    {
        readonly Dictionary<string, object> values = new Dictionary<string, object>();

        /// <summary>
        /// This stub's State only stores and returns values, while CAB's State also raises a
        /// StateChanged event when a value is set.
        /// </summary>
        public object this[string key]
        {
            get { values.TryGetValue(key, out object v); return v; }
            set { values[key] = value; }
        }
    }

    /// <summary>Services by the type they are registered as; lookups go up the parent chain.</summary>
    public class ServiceCollection
    {
        readonly WorkItem owner;
        readonly Dictionary<Type, object> services = new Dictionary<Type, object>();

        internal ServiceCollection(WorkItem owner) { this.owner = owner; }

        public void Add<TService>(TService service) => Add(typeof(TService), service);

        public void Add(Type serviceType, object service)
        {
            if (services.ContainsKey(serviceType)) throw new ArgumentException("A service of type " + serviceType.FullName + " is already added.");
            services[serviceType] = service;
            owner.BuildUp(service);
        }

        public TService AddNew<TService>() => AddNew<TService, TService>();

        public TService AddNew<TService, TRegisterAs>() where TService : TRegisterAs => (TService)AddNew(typeof(TService), typeof(TRegisterAs));

        public object AddNew(Type serviceType, Type registerAs)
        {
            object service = owner.Create(serviceType);
            Add(registerAs, service);
            return service;
        }

        public TService Get<TService>() => (TService)Get(typeof(TService), false);
        public TService Get<TService>(bool ensureExists) => (TService)Get(typeof(TService), ensureExists);
        public object Get(Type serviceType) => Get(serviceType, false);

        public object Get(Type serviceType, bool ensureExists)
        {
            if (services.TryGetValue(serviceType, out object s)) return s;
            s = owner.Parent?.Services.Get(serviceType, false);
            // Asking for a required service that is missing throws InvalidOperationException in
            // this stub, while CAB's ServiceCollection throws ServiceMissingException.
            if (s == null && ensureExists) throw new InvalidOperationException("The service " + serviceType.FullName + " is not available.");
            return s;
        }

        public bool Contains(Type serviceType) => Get(serviceType) != null;
        public bool Contains<TService>() => Contains(typeof(TService));

        public void Remove(Type serviceType)
        {
            if (services.TryGetValue(serviceType, out object s)) { services.Remove(serviceType); owner.TearDown(s); }
        }

        public void Remove<TService>() => Remove(typeof(TService));
    }
}

namespace Microsoft.Practices.CompositeUI.Collections
{
    /// <summary>
    /// Objects of a work item by id; adding one builds it into the work item.
    /// WorkItems and Workspaces also look an id up in the parents' collections. A disposed component leaves.
    /// </summary>
    public class ManagedObjectCollection<TItem> : IEnumerable<KeyValuePair<string, TItem>>
    {
        readonly WorkItem owner;
        readonly Func<WorkItem, ManagedObjectCollection<TItem>> up;
        readonly Dictionary<string, TItem> items = new Dictionary<string, TItem>();

        internal ManagedObjectCollection(WorkItem owner, Func<WorkItem, ManagedObjectCollection<TItem>> up) { this.owner = owner; this.up = up; }

        public int Count => items.Count;
        public TItem this[string id] => Get(id);

        public TItem Get(string id)
        {
            if (items.TryGetValue(id, out TItem item)) return item;
            return up != null && owner.Parent != null ? up(owner.Parent).Get(id) : default(TItem);
        }

        public TTypedItem Get<TTypedItem>(string id) where TTypedItem : TItem => (TTypedItem)Get(id);

        public bool Contains(string id) => items.ContainsKey(id);
        public bool ContainsObject(TItem item) => items.ContainsValue(item);

        public void Add(TItem item) => Add(item, null);

        public void Add(TItem item, string id)
        {
            if (item == null) throw new ArgumentNullException(nameof(item));
            id = id ?? Guid.NewGuid().ToString();
            if (items.ContainsKey(id)) throw new ArgumentException("An object with the id " + id + " is already in the collection.", nameof(id));
            // This stub collection raises no Added event here and no Removed event in Remove,
            // while CAB's ManagedObjectCollection raises both.
            items.Add(id, item);
            if (item is System.ComponentModel.Component c) c.Disposed += (s, e) => Remove(item);
            owner.BuildUp(item);
        }

        public TTypedItem AddNew<TTypedItem>() where TTypedItem : TItem => AddNew<TTypedItem>(null);

        public TTypedItem AddNew<TTypedItem>(string id) where TTypedItem : TItem => (TTypedItem)AddNew(typeof(TTypedItem), id);

        public TItem AddNew(Type typeToBuild, string id)
        {
            var item = (TItem)owner.Create(typeToBuild);
            Add(item, id);
            return item;
        }

        public void Remove(TItem item)
        {
            foreach (var kv in items)
                if (ReferenceEquals(kv.Value, item)) { items.Remove(kv.Key); owner.TearDown(item); return; }
        }

        public List<TSearch> FindByType<TSearch>()
        {
            var found = new List<TSearch>();
            foreach (var item in items.Values) if (item is TSearch t) found.Add(t);
            return found;
        }

        public IEnumerator<KeyValuePair<string, TItem>> GetEnumerator() => new List<KeyValuePair<string, TItem>>(items).GetEnumerator();
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => GetEnumerator();
    }
}

namespace Microsoft.Practices.CompositeUI.Utility
{
    /// <summary>Identity comparison for keeping objects whose Equals is overridden.</summary>
    internal sealed class ReferenceComparer : IEqualityComparer<object>
    {
        public static readonly ReferenceComparer Instance = new ReferenceComparer();
        public new bool Equals(object x, object y) => ReferenceEquals(x, y);
        public int GetHashCode(object obj) => System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj);
    }

    internal static class Reflect
    {
        /// <summary>Runs a reflection call and rethrows what the called code threw, not the reflection wrapper.</summary>
        public static object Invoke(Func<object> call)
        {
            try { return call(); }
            catch (System.Reflection.TargetInvocationException e) when (e.InnerException != null)
            {
                System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                throw;
            }
        }

        public static void Invoke(Action call) => Invoke(() => { call(); return null; });
    }
}
