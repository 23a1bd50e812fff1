/*
 * String keys for batch fields and batch production-order markers; each value equals its
 * constant's name, so callers share one spelling.
 */
namespace MimeRia.Modules.CutOptimizer.Constants
{
    public class BatchProperties
    {
        public const string CreationDate = "CreationDate";
        public const string BatchName = "BatchName";
    }

    public class BatchProductionOrder
    {
        public const string FirstBatch = "FirstBatch";
        public const string LastBatch = "LastBatch";
        public const string OnlyBatch = "OnlyBatch";
        public const string BatchDataStale = "BatchDataStale";
    }
}
