/*
 * Typed collection of PMDItem entries, the type behind PMD.Items.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PMDItemList:bribeLioCollectionBase<PMDItem>
    {
    }
}
