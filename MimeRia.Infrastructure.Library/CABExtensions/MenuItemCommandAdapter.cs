using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.Commands;

namespace MimeRia.Infrastructure.Library.CABExtensions
{
    /// <summary>
    /// Context-menu items (System.Windows.Forms.MenuItem) as command invokers: enabled while the
    /// command is, hidden while it is unavailable.
    /// </summary>
    public class MenuItemCommandAdapter : EventCommandAdapter<MenuItem>
    {
        protected override void OnCommandChanged(Command command)
        {
            foreach (MenuItem item in Invokers)
            {
                item.Enabled = command.Status == CommandStatus.Enabled;
                item.Visible = command.Status != CommandStatus.Unavailable;
            }
        }
    }
}
