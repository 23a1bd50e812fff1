/*
 * Typed list of PermissionGroup objects. Load wraps each ORM group from an unfiltered query in a
 * PermissionGroup, and Remove takes an entry out by its id.
 */
using System.Collections.Generic;
using OrmLib;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PermissionGroupCollection : bribeLioCollectionBase<PermissionGroup>
    {

        public PermissionGroupCollection()
        {
        }
     

        /// <summary>
        /// Load the Collection of PermissionGroup Objects
        /// </summary>
        private void Load()
        {
            // Cleared so the fetch returns every permission group rather than a subset left over
            // from an earlier query.
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            JalriTo.PermissionGroupCollection permGroup = EntityHelper.GetDataManager().GetPermissionGroupCollection();
            foreach (JalriTo.PermissionGroup r in permGroup)
            {
                PermissionGroup permGrp = new PermissionGroup();
                permGrp.PopulateData(r);
                Add(permGrp);
            }
        }

        public bool Remove(int groupId)
        {
            // Removes only the first group with a matching id and returns immediately, so the list
            // is not changed while it is still being enumerated. Returns false when no id matches.
            foreach (PermissionGroup group in this)
            {
                if (group.PermissionGroupID == groupId)
                {
                    return base.Remove(group);
                }
            }
            return false;
        }

       
    }
}
