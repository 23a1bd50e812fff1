using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Library.UI
{
    /// <summary>Base of the program's views: the root work item service is injected when the view is built into a work item.</summary>
    public partial class bribeLioUserControlBase : UserControl
    {
        [ServiceDependency]
        public bribeLioWorkItem bribeLioWorkItem { get; set; }
    }
}
