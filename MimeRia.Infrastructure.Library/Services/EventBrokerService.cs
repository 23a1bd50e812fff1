using System;
using System.Collections.Generic;
using System.Reflection;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// Topics by name: Fire calls each handler subscribed to the topic, in order, with the topic as
    /// sender and the given arguments (a handler of one parameter gets the arguments alone).
    /// </summary>
    public class EventBrokerService : IEventBrokerService
    {
        private readonly Dictionary<string, List<Delegate>> topics = new Dictionary<string, List<Delegate>>();

        public void Subscribe(string topic, Delegate handler)
        {
            lock (topics)
            {
                if (!topics.ContainsKey(topic))
                    topics.Add(topic, new List<Delegate>());
                topics[topic].Add(handler);
            }
        }

        public void Fire(string topic, object args)
        {
            List<Delegate> handlers;
            lock (topics)
            {
                if (!topics.TryGetValue(topic, out handlers))
                    return;
                handlers = new List<Delegate>(handlers);
            }
            foreach (Delegate handler in handlers)
            {
                try
                {
                    handler.DynamicInvoke(handler.Method.GetParameters().Length == 1 ? new object[] { args } : new object[] { topic, args });
                }
                catch (TargetInvocationException e)
                {
                    System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                }
            }
        }
    }
}
