/*
 * Extends GenericPrincipal with a string user id and a policy DataTable, both set only through
 * their properties and unrelated to the identity's name.
 */
using System.Data;
using System.Security.Principal;

namespace MimeRia.Infrastructure.Interface
{
    public class bribeLioPrincipal : GenericPrincipal, IiLevelPrincipal
    {
        private string userId;
        private DataTable userPolicy;

        /// <summary>
        /// Passes an empty role array, so IsInRole returns false for every role.
        /// </summary>
        public bribeLioPrincipal(IIdentity identity): base(identity, new string[]{})
        {
        }
		
        public bribeLioPrincipal(IIdentity identity, string[] roles): base(identity,roles)
        {
        }

        public string UserId
        {
            get{ return userId;}
            set{ userId = value;}
        }

        public DataTable UserPolicy
        {
            get{ return userPolicy;}
            set{ userPolicy = value; }
        }
    }
}
