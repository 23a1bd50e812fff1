using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.CutOptimizer.Interface.Constants
{
    /// <summary>
    /// Defines the static extension site names for all UI extensions made available by the Cut Optimizer module.
    /// 
    /// An idea worth noting is to provide an enumeration of UI extension sites as part of the module meta-data.
    /// With the existance of meta-data enumerated UI extensions, it would be possible to build a generic mechanism
    /// which would generate UI menu items and toolbar buttons for each UI extension.
    /// The chance for error when modifying a module would be lessened.
    /// </summary>
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {

    }
}
