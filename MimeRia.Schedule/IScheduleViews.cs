namespace MimeRia.Schedule
{
    /// <summary>Views of the schedule module; the presenters drive them through these.</summary>
    public interface IScheduleNavigationView { }
    public interface IMonthView { }
    public interface IWeekView { }
    public interface IWorkWeekView { }
    public interface IDayView { }
}
