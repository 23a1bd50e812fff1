/*
 * Takes, checks and releases row locks, where each lock row names a resource and an integer item
 * id and records the holder's user, session and machine. Every method works through the one
 * DataManager built in the constructor: it clears the shared QueryCriteria, adds its own filters,
 * loads Lock rows, and for writes adds or deletes rows and calls CommitAll. A lock counts as the
 * caller's own only when both the user id and the session id from Util.GetUserId match, so the
 * same user in another session is refused. A SqlException on commit becomes a failed OptifabLock
 * or, when releasing, a silent rollback of the dataset changes.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Collections;
using System.Text;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	public class OptiFabLockMgr : ILock
	{
		/// <summary>
		/// Shared by every method; each call clears and rebuilds dm.QueryCriteria, so calls on one
		/// instance must not overlap.
		/// </summary>
		private DataManager dm;
		private string connStr;

		/// <summary>
		/// Each call builds a new manager with its own DataManager; no instance is cached or
		/// shared.
		/// </summary>
		public static OptiFabLockMgr GetInstance(string connStr)
		{
			return new OptiFabLockMgr(connStr);
		}
		
		private OptiFabLockMgr(string connStr)
		{
			this.connStr = connStr;
			dm = new DataManager(connStr);
		}

		public OptifabLock GetLock(LockResource lockResource, int pkID)
		{
			return GetLock(lockResource.ToString(), pkID);
		}

        private OptifabLock GetLock(string resourceName, int pkID)
		{
			OptifabLock optifabLock = new OptifabLock();
			optifabLock.Success = true;

			string sessionId;
			// The session id comes back through the out parameter; both ids are compared as
			// strings with the stored lock below.
			string userId = Util.GetUserId(out sessionId);

			// Query to see if any locks
			dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.ResourceName, resourceName);
			dm.QueryCriteria.And(JoinPath.Lock.Columns.LockItemID, pkID);
			// Loads the lock for this resource and item together with its User row, so the
			// holder's name is at hand for the refusal message.
			Lock lock_ = dm.GetLock(FetchPath.Lock.User);

			if (lock_ != null) 
			{
				// A repeat request from the same user and session gets the existing row back with
				// Success still true, and no new row is written.
				if (lock_.UserID.ToString() == userId && lock_.SessionID == sessionId)
				{
					optifabLock.Locks = new Lock[] {lock_};
					return optifabLock;
				}
				else 
				{
					// The resource is already locked
					optifabLock.Success = false;
					optifabLock.Message = "Resource locked by " + lock_.User.UserName.ToString();
                    return optifabLock;
				}
			}
			
			// Create lock
            lock_ = dm.NewLock(resourceName, pkID, sessionId, Util.GetUserById(userId, dm));
			// The new row exists only in the dataset until CommitAll; it records the machine of
			// the process that takes the lock.
			lock_.Hostname = System.Environment.MachineName;

			try 
			{
				// The lookup above and this insert are separate steps, so the catch treats any
				// SqlException from the commit as a lock taken in between.
				dm.CommitAll();
			}
			catch (SqlException)
			{
				// Row already locked by someon else
				dm.DataSet.Clear();

				// The dataset was cleared just above, so the unsaved new row is not sent again by
				// a later CommitAll on this DataManager.
				optifabLock.Success = false;
				optifabLock.Message = "Resource locked by another user.";
				return optifabLock;
			}

			// Locks succesful
			optifabLock.Locks = new Lock[] {lock_};
			return optifabLock;
		}

        public bool CheckLock(LockResource lockResource, int pkID)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.ResourceName, lockResource.ToString());
            dm.QueryCriteria.And(JoinPath.Lock.Columns.LockItemID, pkID);
            // True when any lock row exists for the item, whoever holds it, so the caller's own
            // lock also gives true.
            return (dm.GetLock() == null) ? false : true;
        }

        public OptifabLock CheckLock()
        {
            OptifabLock optifabLock = new OptifabLock();
            dm.QueryCriteria.Clear();
            // With the criteria cleared and no filter added, this returns every lock row with its
            // User; Success is never set, so it stays false and ReleaseLock will ignore this
            // result.
            return Convert(dm.GetLockCollection(FetchPath.Lock.User), optifabLock);
        }

        public bool CheckLock(LockResource lockResource, ArrayList pkIDs)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.ResourceName, lockResource.ToString());
            dm.QueryCriteria.And(JoinPath.Lock.Columns.LockItemID, pkIDs, MatchType.In);
            // True only when the number of matching rows equals the number of ids given, e.g. ids
            // [3, 4] with only item 3 locked gives 1 against 2, so false; a repeated id raises the
            // expected count without matching another row.
            return (dm.GetLockCollection().Count == pkIDs.Count) ? true : false;
        }

        public OptifabLock GetLock(LockResource lockResource, ArrayList pkIDs)
		{
			return GetLock(lockResource.ToString(), pkIDs);
		}

        private OptifabLock GetLock(string resourceName, ArrayList pkIDs)
        {
            // Wraps one resource and its ids as a single-entry table, so the table form of GetLock
            // does all the work.
            Hashtable hashtable = new Hashtable();
            hashtable.Add(resourceName, pkIDs);
            return GetLock(hashtable);
        }

        /// <summary>
        /// Keys must be resource names as strings and values ArrayLists of item ids whose text
        /// parses as int; the request succeeds only if no requested item is held by another user or
        /// session, and then locks every item the caller does not already hold.
        /// </summary>
        public OptifabLock GetLock(Hashtable hashtable)
        {
            OptifabLock optifabLock = new OptifabLock();
            optifabLock.Success = true;

            string sessionId;
            string userId = Util.GetUserId(out sessionId);

            // Get all the locks on the resources (even on different machines).
            LockCollection locksReadonly = _GetLocks(hashtable);

            // Create a collection of the locks.
            ArrayList lockIds = new ArrayList();
            ArrayList lockUsers = new ArrayList();

            // With no existing rows both checks are skipped and every requested item gets a new
            // lock.
            if (locksReadonly.Count > 0)
            {
                // The condition below reduces to a different user, or the same user in a different
                // session; either way the lock belongs to someone else.
                foreach (Lock lock_ in locksReadonly)
                {
                    // Check that the items in the collection are locked by me (userid + sessionid)
                    if (lock_.UserID.ToString() != userId || (lock_.UserID.ToString() == userId && lock_.SessionID != sessionId))
                    {
                        // Resource locked by somebody else.
                        lockUsers.Add(lock_);
                    }
                    // Add all the locks to the lock ids anyway...No point in creating a new row.
                    lockIds.Add(lock_.ResourceName + lock_.LockItemID.ToString());
                }

                // Get the user names for the locked users.
                if (lockUsers.Count > 0)
                {
                    ArrayList userNames = new ArrayList();
                    StringBuilder lockedUsers = new StringBuilder();
                    for (int i = 0; i < lockUsers.Count; i++)
                    {
                        Lock lock_ = (Lock)lockUsers[i];
                        string userName = lock_.User.UserName;
                        // Ignore the repeated instances of the same user.
                        if (!userNames.Contains(userName))
                        {
                            // A comma goes before every name except the first, and repeats are
                            // dropped, e.g. holders U1, U2, U1 give U1,U2.
                            if (userNames.Count > 0)
                            {
                                lockedUsers.Append(',');
                            }
                            userNames.Add(userName);
                            lockedUsers.Append(userName);
                        }
                    }
                    optifabLock.Message = "Resource(s) locked by " + lockedUsers.ToString();
                    optifabLock.Success = false;
                    // The refusal returns before any row is created, leaving Locks null.
                    return optifabLock;
                }
            }

            // At this point we know that all the locks in the readonly collection are ours alone (on the current machine).

            User user = Util.GetUserById(userId, dm);

            // Walks the original request rather than the loaded rows, so each requested id without
            // a lock gets one, using the user row fetched once above.
            foreach (DictionaryEntry de in hashtable)
            {
                string resourceName = (string)de.Key;
                ArrayList pkIDs = (ArrayList)de.Value;
                foreach (object pkID in pkIDs)
                {
                    // Builds the same resource name plus id key as the first loop, e.g. resource
                    // Job with id 12 gives Job12, so items the caller already holds are skipped.
                    string itemId = pkID.ToString();
                    // Add the locks once only. Obviously don't recreate it.
                    if (!lockIds.Contains(resourceName + itemId))
                    {
                        // Row not already locked - create lock.
                        Lock lock_ = dm.NewLock(resourceName, int.Parse(itemId), sessionId, user);
                        lock_.Hostname = System.Environment.MachineName;
                        // New rows join the loaded ones, so the returned Locks covers every
                        // requested item, old and new.
                        locksReadonly.Add(lock_);
                    }
                }
            }
            try
            {
                dm.CommitAll();
                // AcceptChanges marks every row in the dataset as unchanged once the commit has
                // written them.
                dm.DataSet.AcceptChanges();
            }
            catch (SqlException)
            {
                // RejectChanges drops the rows added above; Locks is still filled from
                // locksReadonly, which includes those rows, but the false Success makes
                // ReleaseLock skip this result.
                dm.DataSet.RejectChanges();
                // Row already locked by someon else
                optifabLock.Success = false;
                optifabLock.Message = "Resource(s) locked by other user(s).";
            }
            return Convert(locksReadonly, optifabLock);
        }

        /// <summary>
        /// Copies the collection into a plain array in its own order, stores it on the given result
        /// and returns that same result.
        /// </summary>
        private static OptifabLock Convert(LockCollection locks, OptifabLock optifabLock)
        {
            int count = locks.Count;
            Lock[] locksArray = new Lock[count];
            for (int i = 0; i < count; i++)
            {
                locksArray[i] = locks[i];
            }
            optifabLock.Locks = locksArray;
            return optifabLock;
        }

        private LockCollection _GetLocks(ArrayList pkIDs, string resourceName)
        {
            // Check whether any locks on the resources exist already.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.ResourceName, resourceName);
            dm.QueryCriteria.And(JoinPath.Lock.Columns.LockItemID, pkIDs, MatchType.In);
            return (LockCollection)dm.GetLockCollection(FetchPath.Lock.User);
        }

        private LockCollection _GetLocks(Hashtable hashtable)
        {
            // Check whether any locks on the resources exist already.
            dm.QueryCriteria.Clear();
            foreach (DictionaryEntry de in hashtable)
            {
                string resourceName = (string)de.Key;
                ArrayList pkIDs = (ArrayList)de.Value;
                // Each entry becomes one group matching its resource name and id list, and the
                // groups are joined with OR; e.g. {A: [1, 2], B: [7]} matches A/1, A/2 and B/7 in
                // one query.
                DataManagerBase.CriteriaGroup cg = dm.QueryCriteria.NewGroup();
                cg.And(JoinPath.Lock.Columns.ResourceName, resourceName);
                cg.And(JoinPath.Lock.Columns.LockItemID, pkIDs, MatchType.In);
                dm.QueryCriteria.Or(cg);
            }
            return (LockCollection)dm.GetLockCollection(FetchPath.Lock.User);
        }

		public void ReleaseLock(OptifabLock optifabLock)
		{
			// A null or failed result holds none of the caller's locks, so nothing is deleted.
			if (optifabLock == null || !optifabLock.Success)
				// No locks to release.
				return;

			ArrayList lockIds = new ArrayList();

			// Only the LockIDs are taken from the passed rows; the rows are loaded again by id
			// below, so locks already removed elsewhere are simply not found.
			foreach(Lock lock_ in optifabLock.Locks) 
			{
				lockIds.Add(lock_.LockID);
			}

			dm.QueryCriteria.Clear();
			dm.QueryCriteria.And(JoinPath.Lock.Columns.LockID, lockIds, MatchType.In);
			LockCollection locks = dm.GetLockCollection();
			DeleteCollection(locks);
		}

        /// <summary>
        /// Deletes every lock on the item, whatever user or session holds it.
        /// </summary>
        public void ReleaseLock(LockResource lockResource, int pkID)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.ResourceName, lockResource.ToString());
            dm.QueryCriteria.And(JoinPath.Lock.Columns.LockItemID, pkID);
            LockCollection locks = dm.GetLockCollection();
            DeleteCollection(locks);
        }

        /// <summary>
        /// Deletes every lock on the listed ids of the resource, whatever user or session holds
        /// them.
        /// </summary>
        public void ReleaseLock(LockResource lockResource, ArrayList pkIDs)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.ResourceName, lockResource.ToString());
            dm.QueryCriteria.And(JoinPath.Lock.Columns.LockItemID, pkIDs, MatchType.In);
            LockCollection locks = dm.GetLockCollection();
            DeleteCollection(locks);
        }

        /// <summary>
        /// Rows are copied to a separate list before deleting, so the delete loop does not
        /// enumerate the collection that Delete may change.
        /// </summary>
        private void DeleteCollection(LockCollection collection)
        {
            ArrayList items = new ArrayList();

            foreach (Lock lock_ in collection)
            {
                items.Add(lock_);
            }
            
            foreach (Lock lock_ in items)
            {
                lock_.Delete();
            }

            try
            {
                dm.CommitAll();
                dm.DataSet.AcceptChanges();
            } 
            catch (SqlException) 
            {
                // A failed commit is swallowed: RejectChanges restores the deleted rows in the
                // dataset, and the caller gets no sign that the locks remain.
                dm.DataSet.RejectChanges();
            }
        }

		/// <summary>
		/// Removes every lock held by the current user in the current session, the same pair
		/// GetLock uses to tell its own locks from others'.
		/// </summary>
		public void ReleaseLocks() 
		{
			string sessionId;
			string userId = Util.GetUserId(out sessionId);
			
			dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.UserID, userId);
			dm.QueryCriteria.And(JoinPath.Lock.Columns.SessionID, sessionId);
			LockCollection locks = dm.GetLockCollection();
			DeleteCollection(locks);
		}
	}
}
