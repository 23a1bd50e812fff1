/*
 * A list of User objects. Load fills it with one User per stored record, each built through
 * PopulateData. Removal can go by ID or by user name.
 */
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class UserCollection : bribeLioCollectionBase<User>
    {
        public UserCollection():base()
        {
        }

        /// <summary>
        /// Clears the criteria first, so the query returns every user and not a filtered subset.
        /// </summary>
        private void Load()
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            MimeRia.Infrastructure.JalriTo.UserCollection coll = EntityHelper.GetDataManager().GetUserCollection();
            foreach (MimeRia.Infrastructure.JalriTo.User ormUser in coll)
            {
                User user = new User();
                user.PopulateData(ormUser);
                this.Add(user);
            }
        }

        /// <summary>
        /// Returns as soon as the first match is removed, so enumeration stops before the list
        /// changes; returns false when no user has that ID.
        /// </summary>
        public bool Remove(int userId)
        {
            foreach (User _User in this)
            {
                if (_User.UserID == userId)
                {
                    return base.Remove(_User);
                }
            }
            return false;
        }

        /// <summary>
        /// Matches on the exact, case-sensitive user name and removes only the first such user.
        /// </summary>
        public bool Remove(string userName)
        {
            foreach (User _User in this)
            {
                if (_User.UserName == userName)
                {
                    return base.Remove(_User);
                }
            }
            return false;
        }
    }
}
