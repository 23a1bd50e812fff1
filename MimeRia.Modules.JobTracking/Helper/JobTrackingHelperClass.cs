/*
 * Holds job tracking tree entries as a name paired with a checkbox state; the work item keeps its
 * site, process group and process trees as lists of these.
 */
using System;
using Infragistics.Win.UltraWinTabControl;
using System.Windows.Forms;

namespace MimeRia.Modules.JobTracking.Helper
{
    public class JobTrackingHelperClass
    {
        public JobTrackingHelperClass()
        { }
    }

    public class ProcessBase
    {
        private System.String name;
        /// <summary>
        /// A WinForms CheckState, so an entry can also be Indeterminate.
        /// </summary>
        private CheckState state;

        public ProcessBase()
        { }

        public ProcessBase(string ProcessName, CheckState State)
        {
            name = ProcessName;
            state = State;
        }

        public string Name
        {
        	get { return name; }
        	set { name = value; }
        }

        public CheckState State
        {
        	get { return state; }
        	set { state = value; }
        }
    }
}
