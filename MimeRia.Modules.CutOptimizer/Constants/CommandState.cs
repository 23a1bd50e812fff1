/*
 * Names twelve states, numbered 0 through 11, describing whether products, jobs or a batch are
 * selected, present, cleared or empty.
 */
namespace MimeRia.Modules.CutOptimizer.Constants
{
    public enum CommandState
    {
        NewBatch = 0,
        ProductsSelected = 1,
        NoProductsSelected = 2,
        AllJobsSelected = 3,
        JobsSelected = 4,
        NoJobsAvailable = 5,
        NoJobsSelected = 6,
        AllProductsSelected = 7,
        ProductsInBatch = 8,
        ClearBatch = 9,
        BatchSelected = 10,
        EmptyBatch = 11
    }
}
