/*
 * Empty subclass of the infrastructure CommandNames; inventory code gets its inherited members
 * unchanged.
 */
namespace MimeRia.Modules.Inventory.Interface.Constants
{
    public class CommandNames : Infrastructure.Interface.Constants.CommandNames
    {
        public CommandNames()
        { 
        }
    }
}
