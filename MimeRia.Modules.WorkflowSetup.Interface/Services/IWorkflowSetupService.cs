using System.Data;

namespace MimeRia.Modules.WorkflowSetup.Interface.Services
{
    /// <summary>
    /// This interface defines all services of WorkflowSetupService.
    /// </summary>
    public interface IWorkflowSetupService
    {
        /// <summary>
        /// Gets the default workflow job types.
        /// </summary>
        /// <returns>DataSet</returns>
        DataSet GetDefaultWorkflowJobType();

        /// <summary>
        /// Returns a string describing the lock; the contract does not say what a failed attempt
        /// returns.
        /// </summary>
        string GetLock();

        /// <summary>
        /// Intended to be paired with a prior GetLock call.
        /// </summary>
        void ReleaseLock();

    }
}
