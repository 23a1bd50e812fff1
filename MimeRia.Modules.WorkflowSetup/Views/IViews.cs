namespace MimeRia.Modules.WorkflowSetup
{
    /// <summary>The views of the module, as their presenters know them.</summary>
    public interface IOpenWorkflowDialog { }
    public interface IWorkflowSetup { }
    public interface IJobTypesView { }
    public interface IManageLookUpTables { }
    public interface IProcessesView { }
}
