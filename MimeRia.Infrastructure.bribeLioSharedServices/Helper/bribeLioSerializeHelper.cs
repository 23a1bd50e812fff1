using System.IO;
using System.Runtime.Serialization.Formatters.Binary;

namespace MimeRia.Infrastructure.bribeLioSharedServices.Helper
{
    /// <summary>
    /// Copies serializable object graphs.
    /// </summary>
    public static class bribeLioSerializeHelper
    {
        /// <summary>
        /// A deep copy made by serializing the graph and reading it back.
        /// </summary>
        public static object DeepCopy(object source)
        {
            BinaryFormatter formatter = new BinaryFormatter();
            using (MemoryStream stream = new MemoryStream())
            {
                formatter.Serialize(stream, source);
                stream.Position = 0;
                return formatter.Deserialize(stream);
            }
        }
    }
}
