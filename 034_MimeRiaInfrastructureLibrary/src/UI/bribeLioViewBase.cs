using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Library.UI
{
    /// <summary>Base of the program's forms: the root work item service is injected when the form is built into a work item.</summary>
    public partial class bribeLioViewBase : Form
    {
        [ServiceDependency]
        public bribeLioWorkItem bribeLioWorkItem { get; set; }
    }
}
