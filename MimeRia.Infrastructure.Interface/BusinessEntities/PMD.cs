/*
 * Describes one PMD file as a plain data holder: the file name, the job it belongs to, its
 * FileType and the PMDItem entries it lists. The properties only store and return fields, and
 * nothing here reads or writes a file.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using OrmLib;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PMD : bribeLioBusinessEntityBase
    {
        private string pmdFileName;
        private string jobName;
        private FileType fileType;
        /// <summary>
        /// Each instance starts with its own empty list, so Items is non-null until a caller
        /// assigns another value through the setter.
        /// </summary>
        private PMDItemList items = new PMDItemList();
        public string PMDFileName
        {
            set { pmdFileName = value; }
            get { return pmdFileName; }
        }
        public string JobName
        {
            set { jobName = value; }
            get { return jobName; }
        }
        public FileType FileType
        {
            set { fileType = value; }
            get { return fileType; }
        }
        public PMDItemList Items
        {
            get { return items; }
            set { items = value; }
        }
        #region Constructor
        public PMD()
            : base()
        {

        }
        #endregion
    }
}
