namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    /// <summary>
    /// ProjectGrouping.ImageIndex of each kind of project-tree node, as the stored procedures read it.
    /// </summary>
    public enum ProjectTreeImageIndex
    {
        Root = 0, ProjectGroup = 1, Project = 2, Site = 3, MaterialList = 4, Product = 5
    }

    /// <summary>
    /// Tree nodes of the tracking view: a concrete job is a site node, parent of the jobs (material lists).
    /// </summary>
    public enum DT
    {
        ConcreteJob = ProjectTreeImageIndex.Site
    }

    /// <summary>
    /// Image indexes of grouping rows: a group node, and the project nodes under it.
    /// </summary>
    public static class ProjectGroupingManager
    {
        public enum ImageIndex
        {
            ProjectGroup = ProjectTreeImageIndex.ProjectGroup,
            ProjectGroupingNormal = ProjectTreeImageIndex.Project
        }
    }

    /// <summary>
    /// MaterialListDetail.State of a product line, stored by name.
    /// </summary>
    public enum ProductState
    {
        Init, Batch
    }
}
