/*
 * Sends a lock-released message to each host in a list on a new thread. HostList must be set
 * before Start. Start returns at once for a null or empty list, and otherwise starts a fresh
 * thread over the current list.
 */
using System;
using System.Threading;
using Microsoft.Win32.SafeHandles;
using System.Collections;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Modules.LockManager.Services
{
    public class NotifyingWorkThread
    {
        private Thread th;
        private ArrayList hostList;

        public ArrayList HostList
        {
            set { hostList = value; }
        }

        public void Start()
        {
            if (hostList == null ||hostList.Count == 0)
            {
                return;
            }
            th = new Thread (new ThreadStart (Run));
            th.Start ();
        }

        private void Run()
        {
            foreach (string host in hostList)
            {
                // Each host is tried on its own and any exception is swallowed, so one failing
                // host does not stop the rest.
                try
                {
                    Util.NetSend (host, Environment.MachineName, "Lock released. Please, restart your action!");
                }
                catch (ThreadAbortException)
                {
                }
                catch (ThreadInterruptedException)
                {
                }
                catch (Exception)
                {
                    //suppress all other exceptions
                }
            }
        }
    }
}
