namespace MimeRia.Infrastructure.Interface.Services
{
    /// <summary>
    /// The progress bar that long job-tree operations are handed.
    /// </summary>
    public interface IiLevelProgressBarService
    {
    }
}
