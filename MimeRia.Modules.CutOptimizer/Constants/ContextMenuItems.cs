/*
 * Identifiers for context-menu items; the _CM suffix keeps them apart from the command strings
 * with the same root.
 */
namespace MimeRia.Modules.CutOptimizer.Constants
{
    public class ContextMenuItems
    {
        public const string Undo = "Undo_CM";
        public const string Produce = "Produce_CM";
        public const string Rename = "Rename_CM";

        public const string AddJobsToBatch = "AddJobsToBatch_CM";
        public const string AddProductsToBatch = "AddProductsToBatch_CM";

        /// <summary>
        /// The values say Jobs and Products while the constant names are singular, so an id can't
        /// be derived from a constant's name.
        /// </summary>
        public const string JobGridSelectAll = "JobsGridSelectAll_CM";
        public const string JobGridDeSelectAll = "JobsGridDeSelectAll_CM";
        public const string ProductGridSelectAll = "ProductsGridSelectAll_CM";
        public const string ProductGridDeSelectAll = "ProductsGridDeSelectAll_CM";
    }
}
