namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    /// <summary>Tree images of the optimiser's queries: a job is a job (material list) node.</summary>
    public enum Images
    {
        Job = ProjectTreeImageIndex.MaterialList
    }
}
