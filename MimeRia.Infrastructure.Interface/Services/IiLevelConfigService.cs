namespace MimeRia.Infrastructure.Interface.Services
{
    /// <summary>
    /// Reads the application's configuration file (bribeLioConfigSettings.xml).
    /// </summary>
    public partial interface IiLevelConfigService
    {
        bribeLioConfigSettings GetConfig();
    }
}
