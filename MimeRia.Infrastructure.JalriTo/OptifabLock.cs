/*
 * Holds the outcome of a lock request: a success flag, a refusal message, and the Lock rows held,
 * which OptiFabLockMgr fills in and later reads to release them.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	public class OptifabLock
	{
		private bool success;
		private string message;
		private Lock[] locks;

		public bool Success
		{
			get {
				return success;
			}
			set {
				success = value;
			}
		}

		public string Message 
		{
			get {
				return message;
			}
			set {
				message = value;
			}
		}

		public Lock[] Locks 
		{
			get {
				return locks;
			}
			set {
				locks = value;
			}
		}

		public OptifabLock()
		{
		}
	}
}
