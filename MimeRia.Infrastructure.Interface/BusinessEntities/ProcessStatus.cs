/*
 * Serializable pair of a process status id and its name, with no behavior beyond storing both
 * values.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProcessStatus
    {
        private int processStatusID;
        private string name;
        public string ProcessStatusName
        {
            get { return this.name; }
            set { this.name = value; }
        }
        public int ProcessStatusID
        {
            get { return this.processStatusID; }
            set { this.processStatusID = value; }
        }
    }
}
