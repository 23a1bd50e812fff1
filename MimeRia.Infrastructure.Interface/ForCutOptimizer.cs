using System.Collections.Generic;

namespace MimeRia.Infrastructure.Interface
{
    public partial class bribeLioWorkItem
    {
        /// <summary>The first smart part of that type in this work item; null if it has none.</summary>
        public T GetSmartPart<T>()
        {
            List<T> parts = SmartParts.FindByType<T>();
            return parts.Count > 0 ? parts[0] : default(T);
        }
    }
}
