/*
 * A value-type key made of a product ID and a scenario ID.
 */
namespace MimeRia.Modules.CutOptimizer.Interface
{
    /// <summary>
    /// As a struct it is copied on assignment, and its default value has ID 0 and a null scenario
    /// ID.
    /// </summary>
    public struct StructScenarioKey
    {
        int productID;
        string scenarioID;
        public int ProductID { get { return productID; } set { productID = value; } }
        public string ScenarioID { get { return scenarioID; } set { scenarioID = value; } }

        public StructScenarioKey(int inProductID, string inScenarioID)
        {
            this.productID = inProductID;
            this.scenarioID = inScenarioID;
        }
    }
}
