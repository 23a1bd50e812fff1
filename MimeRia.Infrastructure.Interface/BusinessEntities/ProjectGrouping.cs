/*
 * Defines a grouping node above projects, storing its name in the inherited description field and
 * its projects in ProjectCollection.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class ProjectGrouping : PSJBase
    {
        private string projectGroupingName = string.Empty;
        private ProjectCollection projectCollection;

        public ProjectGrouping()
        {
            NodeType = PSJNodeType.ProjectGrouping;
        }

        public string ProjectGroupingName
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

        public ProjectCollection ProjectCollection
        {
            get { return projectCollection; }
            set { projectCollection = value;
            // Sets hasChildren from the new collection's count; a null assignment throws when
            // Count is read.
            hasChildren = projectCollection.Count > 0;
            }
        }
    }

    public class ProjectGroupingCollection : bribeLioCollectionBase<ProjectGrouping> { }
}
