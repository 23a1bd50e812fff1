/*
 * Event arguments carrying a list of lock IDs; the list passed in is kept by reference, not
 * copied.
 */
using System;
using System.Collections;

namespace MimeRia.Modules.LockManager.Services
{
	public class LockIDEventArgs : EventArgs
	{
        private ArrayList _lockIDs;
        public ArrayList LockIDs
        {
            get { return _lockIDs; }
        }

		public LockIDEventArgs(ArrayList lockIDs)
		{
			_lockIDs = lockIDs;
		}
	}
}
