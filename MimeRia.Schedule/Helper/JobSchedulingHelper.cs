using System.Windows.Forms;

namespace MimeRia.Modules.JobScheduling.Helper
{
    public class JobSchedulingHelper
    {
        /// <summary>
        /// A node of the process tree by its text and check state; the work item keeps one list of
        /// these for process groups and one for processes.
        /// </summary>
        public class ProcessBase
        {
            public ProcessBase(string name, CheckState state)
            {
                Name = name;
                State = state;
            }

            public string Name { get; set; }
            public CheckState State { get; set; }
        }
    }
}
