using System;
using System.Collections;
using System.Reflection;
using Infragistics.Win;

namespace MimeRia.Infrastructure.bribeLioSharedServices.Helper
{
    public static partial class bribeLioUIControlHelper
    {
        /// <summary>A grid value list of the collection's objects, each shown by its displayMember property.</summary>
        public static ValueList GetValueListForCollection(IList collection, string displayMember)
        {
            ValueList list = new ValueList();
            foreach (object item in collection)
            {
                PropertyInfo p = item.GetType().GetProperty(displayMember);
                list.ValueListItems.Add(item, Convert.ToString(p.GetValue(item, null)));
            }
            return list;
        }

        /// <summary>A grid value list of the enum's members, each shown by its Description.</summary>
        public static ValueList GetValueListForEnum(Type enumType)
        {
            ValueList list = new ValueList();
            foreach (Enum value in Enum.GetValues(enumType))
            {
                FieldInfo field = enumType.GetField(value.ToString());
                DescriptionAttribute d = (DescriptionAttribute)Attribute.GetCustomAttribute(field, typeof(DescriptionAttribute));
                list.ValueListItems.Add(value, d == null ? value.ToString() : d.Value);
            }
            return list;
        }
    }
}
