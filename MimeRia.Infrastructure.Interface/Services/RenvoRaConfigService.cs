using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Infrastructure.Interface.Services
{
    /// <summary>
    /// The cut configuration being edited: each setting's value and default by its key.
    /// </summary>
    public partial interface RenvoRaConfigService
    {
        CutConfigValue GetConfigValue(string name);
    }
}
