/*
 * Contract for a view that refreshes the process grid and handles process-tree clicks.
 */
namespace MimeRia.Modules.JobTracking
{
    public interface IProcessTrackingView
    {
       void RefreshProcessGrid(); 
       void ProcessTreeNodeClicked();
    }
}
