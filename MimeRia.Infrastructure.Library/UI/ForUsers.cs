using System;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;

namespace MimeRia.Infrastructure.Library.UI
{
    public partial class bribeLioUserControlBase
    {
        /// <summary>Fills the control's fields from the entity it was given.</summary>
        public virtual void PopulateData() { }
    }

    public partial class bribeLioViewBase
    {
        /// <summary>Adds the handler to the named event of each text editor inside the control.</summary>
        protected void WireEvent(Control parent, string eventName, Delegate handler)
        {
            foreach (Control c in parent.Controls)
            {
                EventInfo e = c.GetType().GetEvent(eventName);
                if (c is TextEditorControlBase && e != null)
                    e.AddEventHandler(c, handler);
                else
                    WireEvent(c, eventName, handler);
            }
        }
    }
}
