/*
 * A process-wide cache that maps a job id, keyed by its decimal string, to its JobData. The job's
 * name, site and project group are cut out of the stored backslash path. The single instance is
 * created by the nested class's static field on the first GetInstance call.
 */
using System;
using System.Collections;

namespace MimeRia.Infrastructure.JalriTo {
    /// <summary>
    /// Summary description for JobFullname.
    /// </summary>
    public class JobFullname {
        /// <summary>
        /// Holds job id and its full name.
        /// </summary>
        private Hashtable _ht = new Hashtable();
        private JobFullname() // singleton
        {
        }
        class Nested {
            static internal readonly JobFullname Instance = new JobFullname();
        }

        public static JobFullname GetInstance() {
            return Nested.Instance;
        }

        public bool Contains(int jobID)
        {
            return  _ht.Contains(jobID.ToString());
        }

        /// <summary>
        /// Adds the entry or replaces an existing one, so a job id never appears twice.
        /// </summary>
        public void AddJobNodePath(int jobID, JobData data) {
            if (_ht.Contains(jobID.ToString()))
            {
                _ht[jobID.ToString()] = data;
            }
            else
            {
                _ht.Add(jobID.ToString(), data);
            }
        }

        /// <summary>
        /// The id must have been added first: a missing key yields null, and the cast and property
        /// access then throw NullReferenceException, as in the other getters.
        /// </summary>
        public string GetJobNodePath(int jobID) {
			return ((JobData)_ht[jobID.ToString()]).NodePath;
        }
		/// <summary>
		/// clear all items from hashtable
		/// </summary>
		public void Clear(){
			this._ht.Clear();
		}

        /// <summary>
        /// Gets job project group.
        /// </summary>
        public string GetJobProjectGroup(int jobID) {
            string fn = ((JobData)_ht[jobID.ToString()]).NodePath;
            string projectGroup = string.Empty;
            if (fn != null) {
                int index = fn.LastIndexOf("\\");
                if (index != -1) {
                    fn = fn.Substring(0, index);
                    index = fn.LastIndexOf("\\");
                    if (index != -1) {
                        projectGroup = fn.Substring(0, index);
                    }
                }
            }
            projectGroup = projectGroup.Substring(projectGroup.IndexOf("\\") + 1);
            return projectGroup;
        }

        public string GetJobName(int jobID) {
            string fn = ((JobData)_ht[jobID.ToString()]).NodePath;

            string name = string.Empty;
            if (fn != null) {
                int index = fn.LastIndexOf("\\");
                // Returns the text after the last backslash, or the whole path when there is none.
                name = fn.Substring(index + 1);
            }
            return name;
        }

		/// <summary>
		/// Gets job site name.
		/// </summary>
		public string GetJobSiteName(int jobID){
			string fn = ((JobData)_ht[jobID.ToString()]).NodePath;

			string siteName = string.Empty;
			if (fn != null) {
				int index = fn.LastIndexOf("\\");
				if (index != -1) {
					fn = fn.Substring(0, index);
					index = fn.LastIndexOf("\\");
					if (index != -1) {
						siteName = fn.Substring(index + 1);
					}
				}
			}
			return siteName;
		}
        public void Remove(int jobID)
        {
            this._ht.Remove(jobID.ToString());
        }
    }
}
