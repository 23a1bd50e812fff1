using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.Services;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        /// <summary>The folder the program runs from, without a closing separator.</summary>
        public static string GetApplicationDirectory()
        {
            return AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/', '\\');
        }

        /// <summary>The bribeLioAppSettings of bribeLioConfigSettings.xml.</summary>
        public static bribeLioAppSettings GetAppSettings()
        {
            return new bribeLioConfigService().GetConfig().bribeLioAppSettings;
        }

        private static readonly Dictionary<string, object> images = new Dictionary<string, object>();

        /// <summary>The shared image of that name (an Icon where the name ends in Icon): blank placeholders, as the images are missing.</summary>
        public static object GetImageFromResx(string name)
        {
            object image;
            if (!images.TryGetValue(name, out image))
                images[name] = image = name.EndsWith("Icon") ? (object)Icon.FromHandle(new Bitmap(16, 16).GetHicon()) : new Bitmap(16, 16);
            return image;
        }

        public static bool IsCollectionNullOrEmpty(ICollection collection)
        {
            return collection == null || collection.Count == 0;
        }

        /// <summary>The enum member named by the text, or whose Description is the text.</summary>
        public static object GetEnumValue(string text, Type enumType)
        {
            foreach (string name in Enum.GetNames(enumType))
                if (string.Equals(name, text, StringComparison.OrdinalIgnoreCase) || GetEnumDescription((Enum)Enum.Parse(enumType, name)) == text)
                    return Enum.Parse(enumType, name);
            return Enum.Parse(enumType, text, true);
        }

        /// <summary>Gives the window of that handle the keyboard focus.</summary>
        public static void SetFocus(IntPtr handle)
        {
            Control control = Control.FromHandle(handle);
            if (control != null) control.Focus();
        }

        /// <summary>
        /// Copies into the entity the values of the controls that an [EntityMapper] field names: every mapped
        /// control of the given container, or the given control alone where a container maps it.
        /// </summary>
        public static void PopulateObjectFromControl(object entity, Control control)
        {
            for (Control owner = control; owner != null; owner = owner.Parent)
                foreach (FieldInfo field in owner.GetType().GetFields(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic))
                {
                    EntityMapperAttribute mapper = (EntityMapperAttribute)Attribute.GetCustomAttribute(field, typeof(EntityMapperAttribute));
                    Control mapped = mapper == null ? null : field.GetValue(owner) as Control;
                    if (mapped != null && (owner == control || mapped == control))
                        SetFromControl(entity, mapper.PropertyName, mapped);
                }
        }

        private static void SetFromControl(object entity, string propertyName, Control control)
        {
            PropertyInfo property = entity.GetType().GetProperty(propertyName);
            if (property == null || !property.CanWrite) return;
            Type type = property.PropertyType;
            Infragistics.Win.UltraWinEditors.UltraComboEditor combo = control as Infragistics.Win.UltraWinEditors.UltraComboEditor;
            object value = combo != null && combo.SelectedItem != null && type.IsInstanceOfType(combo.SelectedItem.ListObject)
                ? combo.SelectedItem.ListObject : control.GetType().GetProperty(GetPropertyName(control)).GetValue(control, null);
            if (type.IsEnum)
                value = value == null || value.ToString().Length == 0 ? property.GetValue(entity, null) : GetEnumValue(value.ToString(), type);
            else if (value != null && !type.IsInstanceOfType(value))
                value = type == typeof(DateTime) && value.ToString().Length == 0 ? property.GetValue(entity, null)
                    : Convert.ChangeType(value, Nullable.GetUnderlyingType(type) ?? type, System.Globalization.CultureInfo.CurrentCulture);
            property.SetValue(entity, value, null);
        }
    }

    /// <summary>Splits text at any of the given separators; Tokens holds the parts of the last call, empty ones included, and Count the non-empty ones.</summary>
    public partial class StringTokenizer
    {
        public static StringTokenizer GetInstance()
        {
            return new StringTokenizer();
        }

        public string[] Tokens { get; private set; }
        public int Count { get { return Array.FindAll(Tokens, t => t.Length > 0).Length; } }

        public void Tokenize(string text, char[] separators)
        {
            Tokens = text.Split(separators);
        }
    }
}

namespace MimeRia.Infrastructure.Library
{
    /// <summary>Orders grid cells of feet, inches and sixteenths by the length they stand for; a blank cell counts as 0.</summary>
    public class LengthColumnComparer : IComparer
    {
        public int Compare(object x, object y)
        {
            return Inches((Infragistics.Win.UltraWinGrid.UltraGridCell)x).CompareTo(Inches((Infragistics.Win.UltraWinGrid.UltraGridCell)y));
        }

        private static double Inches(Infragistics.Win.UltraWinGrid.UltraGridCell cell)
        {
            string text = cell.Text;
            return string.IsNullOrEmpty(text) ? 0 : Convert.ToDouble(MimeRia.Infrastructure.bribeLioSharedServices.UOM.StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(text, ""));
        }
    }
}
