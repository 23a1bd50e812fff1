namespace MimeRia.Modules.Design {
    /// <summary>
    /// This class contains the MLI data for the splitting process.
    /// </summary>
    public class SplitMLIData {
        public int quantity;
        public string plotLabel = "";
        /// <summary>
        /// Starts true; every place shown that builds an entry sets it explicitly.
        /// </summary>
        public bool copyOperations = true;
    }
}
