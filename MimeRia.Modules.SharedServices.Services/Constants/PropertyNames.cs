/*
 * Holds string keys for template workflow, workflow and job process identifiers, each key equal to
 * its own constant name.
 */
namespace MimeRia.Modules.SharedServices.Services.Constants
{
    public class PropertyNames
    {
        #region Workitem.Items Constants
        public const string TemplateWorkflowProcessID = "TemplateWorkflowProcessID";
        public const string WorkflowProcessID = "WorkflowProcessID";
        public const string JobProcessID = "JobProcessID";
        #endregion
    }
}
