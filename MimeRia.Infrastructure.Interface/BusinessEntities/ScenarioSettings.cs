/*
 * Groups the inputs for a scenario: a header text, a board preference value and the list of
 * per-location stock rows to consider.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class ScenarioSettings : bribeLioBusinessEntityBase
    {
        private string scenarioSettingsHeader;
        private double boardPreference;
        /// <summary>
        /// No default collection is created, so InventoryConsiderList is null until assigned.
        /// </summary>
        private ProductLengthByLocationCollection inventoryConsiderList;

        public string ScenarioSettingsHeader
        {
            get { return scenarioSettingsHeader; }
            set { scenarioSettingsHeader = value; }
        }

        public double BoardPreference
        {
            get { return boardPreference; }
            set { boardPreference = value; }
        }

        public ProductLengthByLocationCollection InventoryConsiderList
        {
            get { return inventoryConsiderList; }
            set { inventoryConsiderList = value; }
        }
    }

}
