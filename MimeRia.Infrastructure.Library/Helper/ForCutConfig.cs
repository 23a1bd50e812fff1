using System;
using System.Collections;
using System.Reflection;
using System.Windows.Forms;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        public static ArrayList ConvertToArrayList(string[] items)
        {
            return new ArrayList(items);
        }

        /// <summary>The property that holds a control's value: Value for numbers and track bars, CheckedValue for check boxes, else Text.</summary>
        public static string GetPropertyName(Control control)
        {
            if (control is Infragistics.Win.UltraWinEditors.UltraCheckEditor) return "CheckedValue";
            if (control is CheckBox) return "Checked";
            if (control is Infragistics.Win.UltraWinEditors.UltraNumericEditor || control is TrackBar) return "Value";
            return "Text";
        }

        /// <summary>The names of the enum's members, in order.</summary>
        public static ArrayList GetEnumAsCollection(Type enumType)
        {
            return new ArrayList(Enum.GetNames(enumType));
        }

        /// <summary>The Description texts of the enum's members that have one, in order.</summary>
        public static ArrayList GetEnumDescAsCollection(Type enumType)
        {
            ArrayList descriptions = new ArrayList();
            foreach (string name in Enum.GetNames(enumType))
            {
                DescriptionAttribute description = (DescriptionAttribute)Attribute.GetCustomAttribute(enumType.GetField(name), typeof(DescriptionAttribute));
                if (description != null && !descriptions.Contains(description.Value)) descriptions.Add(description.Value);
            }
            return descriptions;
        }
    }
}

namespace MimeRia.Infrastructure.Library.Services
{
    public partial class bribeLioMessageBoxService
    {
        /// <summary>The message of that ID with two parameters ({0} and {1}).</summary>
        public DialogResult ShowDialogForMessageId(string messageId, string parameter, string parameter2, DisplayOption option, string title)
        {
            foreach (MimeRia.Infrastructure.Interface.Message message in configService.GetConfig().Messages)
                if (message.Id == messageId)
                    return Show(string.Format(message.Value, parameter, parameter2), option, title ?? message.Title, message.Type);
            return Show(messageId + ": " + parameter + " " + parameter2, option, title, null);
        }
    }
}
