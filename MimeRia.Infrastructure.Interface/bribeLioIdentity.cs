/*
 * Extends GenericIdentity with a display name and numeric user ID, neither of which the
 * constructor sets; the id string becomes the identity name.
 */
using System.Security.Principal;

namespace MimeRia.Infrastructure.Interface
{
	public class bribeLioIdentity : GenericIdentity
	{
		int userID = 0;
		string displayName = string.Empty;

		public bribeLioIdentity(string userId) : base(userId)
		{
		}

		public string DisplayName
		{
			get{return displayName;}
			set{ displayName = value;}
		}

		public int UserID
		{
			get{ return userID;}
			set{ userID = value;}
		}
	}
}
