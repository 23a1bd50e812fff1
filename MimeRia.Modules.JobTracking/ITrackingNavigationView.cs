namespace MimeRia.Modules.JobTracking
{
    /// <summary>View contract for the tracking navigation pane (process and site / job trees).</summary>
    public interface ITrackingNavigationView
    {
    }
}
