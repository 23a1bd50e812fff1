using System;
using System.Reflection;

namespace MimeRia.Infrastructure.bribeLioSharedServices.Helper
{
    public static partial class bribeLioReflectionHelper
    {
        /// <summary>Adds the handler to the object's event of that name.</summary>
        public static void WireEvent(object obj, string eventName, Delegate handler)
        {
            obj.GetType().GetEvent(eventName).AddEventHandler(obj, handler);
        }

        /// <summary>Copies the source's public property values onto the target's writable properties of the same name.</summary>
        public static void UpdateObject(object target, object source)
        {
            foreach (PropertyInfo property in source.GetType().GetProperties())
            {
                PropertyInfo to = target.GetType().GetProperty(property.Name);
                if (property.CanRead && to != null && to.CanWrite && property.GetIndexParameters().Length == 0 && to.PropertyType.IsAssignableFrom(property.PropertyType))
                    to.SetValue(target, property.GetValue(source, null), null);
            }
        }
    }
}
