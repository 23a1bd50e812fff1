using System;
using System.IO;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        /// <summary>The member of enum T named by the text, case ignored.</summary>
        public static T ParseEnum<T>(string value)
        {
            return (T)Enum.Parse(typeof(T), value, true);
        }

        /// <summary>Whether the two objects' compared properties hold equal values.</summary>
        public static bool IsEqual(object x, object y)
        {
            return bribeLioReflectionHelper.IsEqual(x, y);
        }

        /// <summary>Deletes the folder and all it holds, if it exists.</summary>
        public static void DeleteFolder(string path)
        {
            if (Directory.Exists(path)) Directory.Delete(path, true);
        }
    }
}
