/*
 * Defines a Site tree node, a PSJBase entity holding a name, size text, notes and its jobs in
 * JobCollection.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class Site : PSJBase
    {
        private string siteName = string.Empty;
        private string notes = string.Empty;
        private string size = string.Empty;
        private int jobCount;
        private int siteID;
        private Constants.Status status;
        private JobCollection jobCollection;

        public Site()
        {
            NodeType = PSJNodeType.Site;
        }

        public string SiteName
        {
            get
            {
                // SiteName is stored in the inherited description field.
                return description;
            }
            set
            {
                description = value;
            }
        }

        public string Size
        {
            get 
            { 
                return size; 
            }
            set 
            { 
                size = value;
            }
        }

        public string Notes
        {
            get 
            { 
                return notes; 
            }
            set 
            { 
                notes = value;
            }
        }

        public JobCollection JobCollection
        {
            get 
            { 
                return jobCollection; 
            }
            set 
            { 
                jobCollection = value;
                // hasChildren follows the assigned collection's count; assigning null throws when
                // Count is read.
                hasChildren = jobCollection.Count > 0;
            }
        }

        public int JobCount
        {
            // JobCount is stored separately and is not synced with JobCollection.
            get { return jobCount;  }
            set { jobCount = value ; }
        }

        [IgnoreColumn]
        public int SiteID
        {
            // SiteID maps to the inherited childID field, the same field Product exposes as
            // MaterialListDetailID.
            get { return childID; }
            set { childID = value; }
        }
    }

    /// <summary>
    /// Adds no members to the shared collection base.
    /// </summary>
    public class SiteCollection : bribeLioCollectionBase<Site>
    {
    }
}
