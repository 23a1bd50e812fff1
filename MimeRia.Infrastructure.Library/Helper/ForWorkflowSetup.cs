using System.Collections;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        /// <summary>The first object of the list whose property has that value, or the default.</summary>
        public static T FindObject<T>(string propertyName, object value, IList list)
        {
            foreach (object item in list)
                if (Equals(item.GetType().GetProperty(propertyName).GetValue(item, null), value))
                    return (T)item;
            return default(T);
        }
    }
}
