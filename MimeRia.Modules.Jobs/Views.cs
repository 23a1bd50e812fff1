namespace MimeRia.Modules.Jobs
{
    // The views of the Jobs module, as their presenters see them.
    public interface IJobsNavigationBar { }
    public interface IJobDetailSpace { }
    public interface IJobProperties { }
    public interface IJobDetailGridView { }
    public interface IJobScheduleDetailGridView { }
    public interface IMaterialsListGridView { }
    public interface IProductDetailGridView { }
    public interface IProjectDetailGridView { }
    public interface ISiteDetailGridView { }
    public interface IscheduleGridView { }
    public interface ITotalLinearFtgView { }
}
