/*
 * Lists two choices for a default shipment date. FirstValidShipDate is declared first, so it has
 * value 0 and is the enum's default.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;
namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public enum DefaultShipmentDateOptions 
    {
        [Description("First Valid Shipment Date")]
        FirstValidShipDate,

        [Description("Today's Date")]
        Today
    }
}
