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
}
