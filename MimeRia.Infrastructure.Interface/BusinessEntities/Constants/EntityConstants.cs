using MimeRia.Infrastructure.bribeLioSharedServices;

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
        [Description("None")] None, [Description("None")] No = None, [Description("None")] Disabled = None,
        [Description("Pyramid By Unitsize")] PyramidByUnitsize, [Description("Panels By Bundle")] PanelsByBundle,
        [Description("External Sort By Unitsize")] ExternalSortByUnitSize, [Description("External Sort By Bundle")] ExternalSortByBundle,
        [Description("Deferred Pyramid")] DeferredPyramid, CarlsonBitzProcess, AlphaOptimization, OutFeed,
        OutFeedAlpha, MaximumAvailable
    }
}
