/*
 * Describes a process by its id and name, with a check flag and its job tracking records. Equality
 * is defined by id and name, so two instances with the same pair match in lists and hash sets.
 */
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class Process
    {
        private int processID;
        private string name;
        private bool isChecked;
        private JobTrackingCollection jobTrackingCollection;
        public JobTrackingCollection JobTrackingCollection
        {
            get { return this.jobTrackingCollection; }
            set { this.jobTrackingCollection = value; }
        }
        public string ProcessName
        {
            get { return this.name; }
            set { this.name = value; }
        }
        public int ProcessID
        {
            get { return this.processID; }
            set { this.processID = value; }
        }
        public bool IsChecked
        {
            get { return this.isChecked; }
            set { this.isChecked = value; }
        }

        public override int GetHashCode()
        {
            // Hashes the id and name joined as text: id 12 with the name "Cut" hashes "12Cut". Id
            // 1 with the name "2Cut" gives the same text, but Equals still tells the two apart.
            // Changing either value after the item is added to a hash set changes its hash.
            return (this.processID.ToString() + this.name).GetHashCode();
        }

        public override bool Equals(object obj)
        {
            return (obj is Process && this.processID == (obj as Process).processID && this.name.Equals((obj as Process).name));
        }

        public override string ToString()
        {
            return this.name;
        }
    }
}
