/*
 * Keeps one process-wide object that stores a string key and pushes it to registered observers.
 * GetInstance returns that single instance. Callers attach observers, then either call setState
 * followed by Notify, or call Notify(key) to do both in one step.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using MimeRia.Infrastructure.bribeLioSharedServices.Observer;

namespace MimeRia.Infrastructure.Interface
{
    public class ConfigObservationProxy : IObservable
    {
        private ConfigObservationProxy()
        {
            _observers = new ArrayList();
        }

        public static ConfigObservationProxy GetInstance()
        {
            return NestedInstance.INSTANCE;
        }

        /// <summary>
        /// The runtime initializes this nested class's static field once, no later than the first
        /// GetInstance call, so only one instance is built and no explicit locking is needed.
        /// </summary>
        private class NestedInstance
        {
            internal static readonly ConfigObservationProxy INSTANCE =
                new ConfigObservationProxy();
        }

        #region IObservable Members

        private ArrayList _observers;
        private string _myKey;

        /// <summary>
        /// Adds without checking for duplicates, so an observer attached twice receives each update
        /// twice, and Detach removes only the first matching entry.
        /// </summary>
        public bool Attach(ref IObserver observer)
        {
            _observers.Add(observer);
            return false;
        }

        public bool Detach(ref IObserver observer)
        {
            _observers.Remove(observer);
            return false;
        }

        public string getState()
        {
            return _myKey;
        }

        public bool setState(string state)
        {
            _myKey = state;
            return true;
        }

        public void Notify()
        {
            // Update must not Attach or Detach observers, because changing the ArrayList during
            // this foreach makes its enumerator throw.
            foreach (IObserver o in this._observers)
            {
                o.Update(this._myKey);
            }
        }

        public void Notify(string key)
        {
            this.setState(key);
            foreach (IObserver o in this._observers)
            {
                o.Update(this._myKey);
            }
        }

        #endregion
    }
}
