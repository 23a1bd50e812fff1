/*
 * Reads all locks through a DataManager into a DataTable for grid binding, and deletes chosen
 * locks by ID. GetLockEntry refills a table that is created once and reused, and it caches the
 * lock objects in a field. DeleteLockEntry and NotifyingUsers search that cache, so GetLockEntry
 * must run first. NotifyingUsers collects the distinct remote hosts of chosen locks and hands them
 * to a NotifyingWorkThread.
 */
using System;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;

using OrmLib;
using Infragistics.Shared;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using System.Collections;

namespace MimeRia.Modules.LockManager.Services
{
    public class LockManagerPersistenceService
    {
        /// <summary>
        /// Column names of the binding table; each constant's value, not its name, is the column
        /// name, e.g. ResourceName maps to "TableName".
        /// </summary>
        private const string ResourceName = "TableName";
        private const string LockItemID = "ParameterKey";
        private const string UserName = "UserName";
        private const string LockAcquiredTime = "Time";
        private const string SessionID = "SessionID";
        private const string ComputerName = "ComputerName";
        private const string IsInBatch = "IsInBatch";
        private const string LockID = "LockID";

        private DataManager dm;
        private NotifyingWorkThread th;
        /// <summary>
        /// Set only by GetLockEntry; it is the set DeleteLockEntry and NotifyingUsers match IDs
        /// against.
        /// </summary>
        private LockCollection locks;
        private DataTable dt;

        public LockManagerPersistenceService()
        {
            dm = new DataManager(Config.Dsn);
        }

        public DataTable GetLockEntry()
        {
            if (dt == null)
            {
                dt = CreateBindingTable();
            }
            dt.Clear();

            // Drops filters left on the shared DataManager so they do not narrow this fetch.
            dm.QueryCriteria.Clear();

            // The fetch path names the User relation, which the loop reads through l.User.
            locks = dm.GetLockCollection(FetchPath.Lock.User);

            foreach (Lock l in locks)
            {
                DataRow nr = dt.NewRow();
                nr[ResourceName] = l.ResourceName;
                nr[LockItemID] = (int)l.LockItemID;
                nr[UserName] = l.User.UserName;
                nr[LockAcquiredTime] = (DateTime)l.LockAcquiredTime;
                nr[ComputerName] = Convert.IsDBNull (l.Hostname) ? string.Empty : l.Hostname;
                // SessionID is text here; a non-numeric value makes int.Parse throw and the fill
                // stops partway.
                nr[SessionID] = int.Parse (l.SessionID);
                nr[LockID] = l.LockID;
                nr[IsInBatch] = !l.ProductionRunID.IsNull;

                dt.Rows.Add(nr);
            }

            return dt;
        }


        public UpdateResult DeleteLockEntry (ArrayList lockEntryIDs)
        {
            UpdateResult rs = new UpdateResult();
            rs.Result = true;

            // IDs are matched only against locks from the last GetLockEntry call, and IDs not
            // found there are ignored.
            ArrayList list = new ArrayList();
            foreach (Lock l in locks)
            {
                if (lockEntryIDs.Contains(l.LockID))
                {
                    list.Add(l);
                }
            }

            foreach (Lock l in list)
            {
                l.Delete();
            }

            try
            {
                // Commits all pending deletes at once; a SqlException turns into Result false with
                // its message, while other exceptions propagate.
                dm.CommitAll();
            }
            catch (SqlException e)
            {
                rs.Result = false;
                rs.Message = e.Message;

                return rs;
            }

            return rs;
        }

        private void NotifyingUsers(ArrayList lockEntryIDs)
        {
            // One worker object is created and reused; each call replaces its host list.
            if (th == null)
            {
                th = new NotifyingWorkThread();
            }

            ArrayList hostList = new ArrayList();

            Lock l;
            // Example: IDs whose locks sit on hosts A, A and this machine yield the list [A];
            // locks not found or with no host are skipped.
            foreach (int lockEntryID in lockEntryIDs)
            {
                l = locks.FindByLockID(lockEntryID);
                if ((l != null) &&
                    (l.Hostname != null) &&
                    (!l.Hostname.Equals (Environment.MachineName)) &&
                    (!hostList.Contains(l.Hostname)))
                {
                    hostList.Add(l.Hostname);
                }
            }

            if (hostList.Count > 0)
            {
                th.HostList = hostList;
                th.Start();
            }
        }

        private DataTable CreateBindingTable()
        {
            dt = new DataTable();
            DataColumn dc = new DataColumn(UserName, Type.GetType("System.String"));
            dt.Columns.Add(dc);
            dc = new DataColumn(SessionID, Type.GetType("System.Int32"));
            dt.Columns.Add(dc);

            dc = new DataColumn(LockAcquiredTime, Type.GetType("System.DateTime"));
            dt.Columns.Add(dc);

            
            dc = new DataColumn(ResourceName, Type.GetType("System.String"));
            dt.Columns.Add(dc);
            dc = new DataColumn(LockItemID, Type.GetType("System.Int32"));
            dt.Columns.Add(dc);

            dc = new DataColumn(ComputerName, Type.GetType("System.String"));
            dt.Columns.Add(dc);
            dc = new DataColumn(IsInBatch, Type.GetType("System.Boolean"));
            dt.Columns.Add(dc);
            dc = new DataColumn(LockID, Type.GetType("System.Int32"));
            dt.Columns.Add(dc);

            
            return dt;
        }

    }
}
