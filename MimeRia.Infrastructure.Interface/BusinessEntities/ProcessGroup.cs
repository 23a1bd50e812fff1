/*
 * Groups processes under an id and a name, with a check flag. The process list is null until
 * assigned, and the string form is the name alone. Unlike Process, this class does not override
 * Equals or GetHashCode, so instances compare by reference.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProcessGroup
    {
        private int processGroupID;
        private string name;
        private bool isChecked;
        private ProcessCollection processCollection;
        public string ProcessGroupName
        {
            get { return this.name; }
            set { this.name = value; }
        }
        public int ProcessGroupID
        {
            get { return this.processGroupID; }
            set { this.processGroupID = value;}
        }
        public bool IsChecked
        {
            get { return this.isChecked; }
            set { this.isChecked = value; }
        }
        public ProcessCollection ProcessCollection
        {
            get { return this.processCollection; }
            set { this.processCollection = value; }
        }
        public override string ToString()
        {
            return this.name;
        }
    }
}
