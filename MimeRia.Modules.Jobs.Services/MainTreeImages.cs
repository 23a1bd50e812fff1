namespace MimeRia.Modules.Jobs.Services
{
    /// <summary>ProjectGrouping.ImageIndex of each kind of job-tree row (products come as 5 from usp_GetPSJTree).</summary>
    public enum MainTreeImages
    {
        ROOT = 0, PROJECT_GROUP = 1, PROJECT = 2, CLOSED_FOLDER = 3, CLOSED_JOB = 4, PRODUCT = 5, MATERIAL_LIST = 6
    }
}
