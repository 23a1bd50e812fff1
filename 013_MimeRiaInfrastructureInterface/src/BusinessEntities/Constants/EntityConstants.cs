namespace MimeRia.Infrastructure.Interface.BusinessEntities.Constants
{
    /// <summary>
    /// Status of a project-tree node, stored by name.
    /// </summary>
    public enum Status
    {
        New, Open, OPEN, Active, Development, NotStarted, Closed, CLOSED, Retired, LockedByCutMonitor, All
    }

    /// <summary>
    /// Production state of a job (material list), stored by name.
    /// </summary>
    public enum JobState
    {
        Init, NotAccepted, Design, Melting, InProgress, Batch, Batched, PartialBatched, Released,
        OPTIMIZED, Complete, COMPLETED
    }

    public enum SortType
    {
        Ascending, ASCENDING = Ascending, Asc = Ascending
    }

    public enum FilterCriteria
    {
        Unique, Begins, Like, Ascending
    }

    /// <summary>
    /// How a job's outfeed is optimized; the workflow table stores the EntityHelper text.
    /// </summary>
    public enum OutfeedOptimization
    {
        None, No = None, Disabled = None, PyramidByUnitsize, PanelsByBundle, ExternalSortByUnitSize,
        ExternalSortByBundle, DeferredPyramid, CarlsonBitzProcess, AlphaOptimization, OutFeed,
        OutFeedAlpha, MaximumAvailable
    }
}
