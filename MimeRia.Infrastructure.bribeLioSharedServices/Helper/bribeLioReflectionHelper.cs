using System;
using System.Reflection;

namespace MimeRia.Infrastructure.bribeLioSharedServices.Helper
{
    /// <summary>
    /// Reads properties and attributes by name through reflection.
    /// </summary>
    public static partial class bribeLioReflectionHelper
    {
        public static object GetPropertyValue(object obj, string propertyName)
        {
            return obj.GetType().GetProperty(propertyName).GetValue(obj, null);
        }

        public static Type GetPropertyType(object obj, string propertyName)
        {
            return obj.GetType().GetProperty(propertyName).PropertyType;
        }

        public static bool IsAttributeAvailable(MemberInfo member, Type attributeType)
        {
            return member.IsDefined(attributeType, true);
        }

        /// <summary>
        /// The member's first attribute of the given type, or null.
        /// </summary>
        public static Attribute GetAttribute(MemberInfo member, Type attributeType)
        {
            return Attribute.GetCustomAttribute(member, attributeType, true);
        }

        public static object CreateInstance(Type type)
        {
            return Activator.CreateInstance(type);
        }

        /// <summary>
        /// Two objects are equal when they are of one type and every readable public property not
        /// marked IgnoreEqual holds equal values.
        /// </summary>
        public static bool IsEqual(object x, object y)
        {
            if (x == null || y == null)
                return x == y;
            if (x.GetType() != y.GetType())
                return false;
            foreach (PropertyInfo property in x.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (!property.CanRead || property.GetIndexParameters().Length > 0 || IsAttributeAvailable(property, typeof(IgnoreEqual)))
                    continue;
                if (!Equals(property.GetValue(x, null), property.GetValue(y, null)))
                    return false;
            }
            return true;
        }
    }
}
