using System;
using System.Reflection;

namespace MimeRia.Infrastructure.bribeLioSharedServices.Helper
{
    public static partial class bribeLioReflectionHelper
    {
        /// <summary>Sets a public property by name, converting the value to the property's type.</summary>
        public static void SetPropertyValue(object obj, string propertyName, object value)
        {
            PropertyInfo property = obj.GetType().GetProperty(propertyName);
            Type type = Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType;
            if (value != null && type != typeof(object) && !type.IsInstanceOfType(value))
                value = Convert.ChangeType(value, type, System.Globalization.CultureInfo.CurrentCulture);
            property.SetValue(obj, value, null);
        }

        /// <summary>Calls a method by name, public or not.</summary>
        public static object InvokeMethod(object obj, string methodName, object[] args)
        {
            return obj.GetType().GetMethod(methodName, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).Invoke(obj, args);
        }
    }
}

namespace MimeRia.Infrastructure.bribeLioSharedServices.UOM
{
    public partial class StringDimenConvert
    {
        /// <summary>Whether the text reads as a length in feet, inches and sixteenths.</summary>
        public bool CanParseFootInchSixteenths(string length)
        {
            if (string.IsNullOrEmpty(length) || length.Trim().Length == 0) return false;
            try
            {
                double inches;
                return double.TryParse(ParseFootInchSixteenthsToInches(length, ""), out inches) && !double.IsNaN(inches) && !double.IsInfinity(inches);
            }
            catch (FormatException) { return false; }
        }
    }
}
