/*
 * A small user control on the library base class that hosts one image button laid out in its
 * designer code.
 */
using System.Windows.Forms;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.Inventory.Properties;

namespace MimeRia.Modules.Inventory.Views.User_Controls
{
    public partial class ExpandAll : bribeLioUserControlBase
    {
        public ExpandAll()
        {
            InitializeComponent();
        }
    }
}
