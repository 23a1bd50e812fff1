using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Inventory.Views.User_Control
{
    /// <summary>
    /// This is the interface that will be implemented by the view.
    /// Based on user action, the view will notify the presenter
    /// to execute certain tasks.
    /// </summary>
    public interface IEditInventory
    {
        //Add locations to the ComboBox when the form is loaded
        void AddLocationsToList(string location);

    }
}
