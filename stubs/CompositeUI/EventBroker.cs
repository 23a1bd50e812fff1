// Stand-in for CAB: the event broker (topics, publications, subscriptions by scope and thread).
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Threading;
using Microsoft.Practices.CompositeUI.Utility;

namespace Microsoft.Practices.CompositeUI.EventBroker
{
    /// <summary>The topics of a work item tree, made on first use.</summary>
    public class EventTopicCollection
    {
        readonly Dictionary<string, EventTopic> topics = new Dictionary<string, EventTopic>();

        public EventTopic this[string topic]
        {
            get
            {
                lock (topics)
                {
                    if (!topics.TryGetValue(topic, out EventTopic t)) topics.Add(topic, t = new EventTopic(topic));
                    return t;
                }
            }
        }

        public bool Contains(string topic) { lock (topics) return topics.ContainsKey(topic); }
    }

    /// <summary>
    /// A named topic: a publication's event fires it, and each subscription in scope is called
    /// (a WorkItem-scoped one only reaches subscribers built in the publisher's work item).
    /// </summary>
    public class EventTopic
    {
        readonly List<Subscription> subscriptions = new List<Subscription>();

        internal EventTopic(string name) { Name = name; }

        public string Name { get; }

        /// <summary>Calls the subscribers in scope with the sender and arguments; rethrows the first exception a subscriber threw once all have run.</summary>
        public void Fire(object sender, EventArgs e, WorkItem workItem, PublicationScope scope) => FireObject(sender, e, workItem, scope);

        internal void FireObject(object sender, object e, WorkItem workItem, PublicationScope scope)
        {
            Subscription[] subs;
            lock (subscriptions) subs = subscriptions.ToArray();
            Exception first = null;
            foreach (var s in subs)
            {
                if (scope == PublicationScope.WorkItem && s.WorkItem != workItem) continue;
                try { s.Call(sender, e); }
                catch (Exception ex) { if (first == null) first = ex; }
            }
            if (first != null) System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(first).Throw();
        }

        /// <summary>Subscribes a public method (sender, args) of the subscriber; returns what unsubscribes it.</summary>
        public Action AddSubscription(object subscriber, string handlerMethodName, WorkItem workItem, ThreadOption threadOption)
            => AddSubscription(subscriber, subscriber.GetType().GetMethod(handlerMethodName), workItem, threadOption);

        internal Action AddSubscription(object subscriber, MethodInfo method, WorkItem workItem, ThreadOption threadOption)
        {
            var s = new Subscription { Target = subscriber, Method = method, WorkItem = workItem, Thread = threadOption,
                Context = SynchronizationContext.Current, ThreadId = Thread.CurrentThread.ManagedThreadId,
                UiThread = threadOption == ThreadOption.UserInterface && SynchronizationContext.Current is System.Windows.Forms.WindowsFormsSynchronizationContext ? UiThreadControl : null };
            lock (subscriptions) subscriptions.Add(s);
            return () => { lock (subscriptions) subscriptions.Remove(s); };
        }

        /// <summary>
        /// A control made on each user-interface thread that subscribes; calls from other threads reach that thread
        /// through it, as .NET's WindowsFormsSynchronizationContext does (Mono's sends every call to the thread that
        /// made the first one, the shell's splash screen thread, which has ended by then).
        /// </summary>
        [ThreadStatic] static System.Windows.Forms.Control uiThread;

        static System.Windows.Forms.Control UiThreadControl
        {
            get
            {
                if (uiThread == null) { uiThread = new System.Windows.Forms.Control(); uiThread.CreateControl(); }
                return uiThread;
            }
        }

        /// <summary>Hooks the publisher's event so that raising it fires this topic; returns what unhooks it.</summary>
        internal Action AddPublication(object publisher, EventInfo e, WorkItem workItem, PublicationScope scope)
        {
            var p = new Publication { Topic = this, WorkItem = workItem, Scope = scope };
            var handler = Delegate.CreateDelegate(e.EventHandlerType, p, typeof(Publication).GetMethod(nameof(Publication.Raise)));
            e.AddEventHandler(publisher, handler);
            return () => e.RemoveEventHandler(publisher, handler);
        }

        sealed class Publication
        {
            public EventTopic Topic;
            public WorkItem WorkItem;
            public PublicationScope Scope;
            public void Raise(object sender, object e) => Topic.FireObject(sender, e, WorkItem, Scope);
        }

        sealed class Subscription
        {
            public object Target;
            public MethodInfo Method;
            public WorkItem WorkItem;
            public ThreadOption Thread;
            public SynchronizationContext Context;
            public int ThreadId;
            public System.Windows.Forms.Control UiThread;

            public void Call(object sender, object e)
            {
                Action call = () => Reflect.Invoke(() => Method.Invoke(Target, new[] { sender, e }));
                if (Thread == ThreadOption.BackgroundThread) ThreadPool.QueueUserWorkItem(_ => call());
                else if (Thread == ThreadOption.UserInterface && Context != null && System.Threading.Thread.CurrentThread.ManagedThreadId != ThreadId)
                {
                    Exception error = null;
                    SendOrPostCallback run = _ => { try { call(); } catch (Exception ex) { error = ex; } };
                    if (UiThread != null) UiThread.Invoke(run, new object[] { null }); else Context.Send(run, null);
                    if (error != null) System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(error).Throw();
                }
                else call();
            }
        }
    }
}
