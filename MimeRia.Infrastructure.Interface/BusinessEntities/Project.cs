/*
 * Defines a Project tree node, a PSJBase entity whose name lives in the inherited description
 * field and whose child sites sit in SiteCollection; ProjectCollection holds a list of them.
 */
using System.Windows.Forms;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class Project : PSJBase
    {
        private string projectName = string.Empty;
        private SiteCollection siteCollection;
        private string notes = string.Empty;
        private Constants.Status status;
        private int projectID;
        private int siteCount;

        public Project()
        {
            // Sets the node type once at construction; nothing else in this class changes it.
            NodeType = PSJNodeType.Project;
        }

        public string ProjectName
        {
            get
            {
                return description;
            }
            set
            {
                description = value;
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

        [IgnoreColumn]
        public SiteCollection SiteCollection
        {
            get 
            {
                return siteCollection; 
            }
            set 
            { 
                siteCollection = value;
                // Keeps hasChildren in step with the assigned collection, so an empty list sets it
                // false; assigning null throws when Count is read.
                hasChildren = siteCollection.Count > 0;
            }
        }

        public int SiteCount
        {
            // SiteCount is stored separately and is not updated when SiteCollection changes.
            get { return siteCount;  }
            set { siteCount = value; }
        }

        [IgnoreColumn]
        public int ProjectID
        {
            get
            {
                return projectID;
            }
            set
            {
                projectID = value;
            }
        }
    }

    public class ProjectCollection : bribeLioCollectionBase<Project>
    {
        public override void RowChanged(Project changedEntity)
        {
        }
    }
}
