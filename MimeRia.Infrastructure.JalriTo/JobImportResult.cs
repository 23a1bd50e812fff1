using System;

namespace MimeRia.Infrastructure.JalriTo {
    /// <summary>
    /// Provides the import result that will be used in the result dialog box.
    /// </summary>
    /// 
    public class JobImportResult {
        private int childId;
        private int uid;
        /// <summary>
        /// Version and ParentVersion track child and parent separately.
        /// </summary>
        private int version; // this is the version of the child tile
        private int parentId;
        private int parentVersion;
		protected string description;

        /// <summary>
        /// Parent file version
        /// </summary>
        public int ParentVersion {
            get { return parentVersion; }
            set { parentVersion = value; }
        }
		public string Description {
			get { return description; }
			set { description = value; }
		}
        /// <summary>
        /// Child Id (primary key of child file in db)
        /// </summary>
        public int ChildId {
            get { return childId; }
            set { childId = value; }
        }

        /// <summary>
        /// UID
        /// </summary>
        public int Uid {
            get { return uid; }
            set { uid = value; }
        }
        /// <summary>
        /// Child file version
        /// </summary>
        public int Version {
            get { return version; }
            set { version = value; }
        }
        /// <summary>
        /// Parent Id (primary key of parent file in db)
        /// </summary>
        public int ParentId {
            get { return parentId; }
            set { parentId = value; }
        }
        public JobImportResult() {
        }
    }
}
