/*
 * Holds string constants for tab names, tree node kinds and status values in the jobs module, as
 * compile-time constants that callers compare against or display.
 */
namespace MimeRia.Modules.Jobs.Constants
{
    public class UIComponentNames
    {
        public const string TabProject = "Projects";
        /// <summary>
        /// TabSite and Site carry the same text, so a match against one also matches the other.
        /// </summary>
        public const string TabSite = "Site";
        public const string TabJobs = "Jobs";
        public const string TabJobSchedule = "JobSchedule";
        public const string TabMaterialsList = "MaterialsList";
        public const string TabSchedule = "Schedule";
        public const string TabBundle = "Bundle";
        public const string TabProducts = "Products";
        public const string TabBundles = "Bundles";

        public const string Group = "Group";
        public const string Project = "Project";
        public const string Site = "Site";
        public const string Job = "Job";
        public const string Product = "Product";

        public const string OpenStatus = "Open";
        public const string ClosedStatus = "Closed";
        public const string RetiredStatus = "Retired";

    }
}
