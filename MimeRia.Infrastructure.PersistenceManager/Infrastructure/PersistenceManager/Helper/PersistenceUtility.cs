/*
 * Maps enum members to and from the text in their DescriptionAttribute, whose Value holds that
 * text. GetEnumDescription falls back to the member name when no attribute is present.
 * GetEnumValue compares descriptions case-insensitively through ToUpper and returns the instance
 * created from enumType when nothing matches.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using System.Reflection;

namespace Infrastructure.PersistenceManager.Helper
{
    internal class PersistenceUtility
    {
        public static string GetEnumDescription(Enum value)
        {
            FieldInfo fi = value.GetType().GetField(value.ToString());
            var description = (DescriptionAttribute[])(fi.GetCustomAttributes(
               typeof(DescriptionAttribute), false));
            if (description.Length > 0)
            {
                return description[0].Value;
            }
            else
            {
                return value.ToString();
            }  
        }

        public static Enum GetEnumValue(string description, Type enumType)
        {
            var enumObj = (Enum)bribeLioReflectionHelper.CreateInstance(enumType);
            // GetFields also returns the enum's backing value field, which has no
            // DescriptionAttribute and so never matches.
            foreach (var fieldInfo in enumType.GetFields())
            {
                var attrib = (DescriptionAttribute)bribeLioReflectionHelper.GetAttribute(fieldInfo, typeof(DescriptionAttribute));
                if ((attrib != null) && (attrib.Value.ToUpper() == description.ToUpper()))
                {
                    return (Enum)fieldInfo.GetValue(enumObj);
                }
            }
            return enumObj;
        }
    }
}
