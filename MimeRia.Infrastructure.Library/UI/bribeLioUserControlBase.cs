using System.Drawing;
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

        /// <summary>
        /// A view placed by its parent's designer is scaled in size too when the parent scales, as .NET does: Mono moves it
        /// and leaves it at the designer's size, cutting off its own scaled controls.
        /// </summary>
        protected override void ScaleControl(SizeF factor, BoundsSpecified specified)
        {
            base.ScaleControl(factor, specified == BoundsSpecified.Location ? BoundsSpecified.All : specified);
        }
    }
}
