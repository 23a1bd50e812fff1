/*
 * Command name strings for the Cut Optimizer. The class inherits the interface assembly's
 * CommandNames, so those base constants are also reachable through this type. These values key
 * command handlers and shell wiring.
 */
using MimeRia.Modules.CutOptimizer.Interface.Constants;

namespace MimeRia.Modules.CutOptimizer.Constants
{
    public class CommandNames : MimeRia.Modules.CutOptimizer.Interface.Constants.CommandNames
    {
        /// <summary>
        /// Must equal the command string ModuleController passes to AddGroupToExplorerBarWorkspace,
        /// because CutOptimizerWorkItem binds its group-click handler through this constant.
        /// </summary>
        public const string CutOptimizerClick = "CutOptimizerClick";
        public const string NewBatch = "NewBatch";
        public const string ClearBatch = "ClearBatch";
        public const string AddProductsToBatch = "AddProductsToBatch";
        public const string AddJobsToBatch = "AddJobsToBatch";
        public const string OptimizeBatch = "OptimizeBatch";
        public const string CalculateBundleCount = "CalculateBundleCount";
        public const string ProduceBatch = "ProduceBatch";
        public const string UndoBatch = "UndoBatch";
        public const string RenameBatch = "RenameBatch";
        /// <summary>
        /// Holds the same string as ProduceBatch, so either constant names one command.
        /// </summary>
        public const string ProduceCmd = "ProduceBatch";
        public const string CloseJobs = "CloseJobs";
        public const string JobGridSelectAll = "JobGridSelectAll";
        public const string JobGridDeSelectAll = "JobGridDeSelectAll";
        public const string ProductGridSelectAll = "ProductGridSelectAll";
        public const string ProductGridDeSelectAll = "ProductGridDeSelectAll";
        public const string InventoryConsiderListSelectAll = "InventoryConsiderListSelectAll";
        public const string InventoryConsiderListDeSelectAll = "InventoryConsiderListDeSelectAll";
        public const string AfterBatchOptimized = "AfterBatchOptimized";
    }
}
