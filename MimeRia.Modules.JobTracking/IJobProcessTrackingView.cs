namespace MimeRia.Modules.JobTracking
{
    /// <summary>View contract for the selected sites' job process schedule.</summary>
    public interface IJobProcessTrackingView
    {
    }
}
