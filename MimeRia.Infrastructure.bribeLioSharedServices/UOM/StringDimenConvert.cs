using System;
using System.Globalization;

namespace MimeRia.Infrastructure.bribeLioSharedServices.UOM
{
    /// <summary>
    /// Reads and writes lengths as feet, inches and sixteenths: 5' 3 7/16" is 63.4375 inches.
    /// </summary>
    public partial class StringDimenConvert
    {
        private static readonly StringDimenConvert instance = new StringDimenConvert();

        public static StringDimenConvert GetInstance()
        {
            return instance;
        }

        /// <summary>
        /// Parses text such as 5' 3 7/16", 16", 8', 4 6 or 7/16 into inches. The foot (') and
        /// inch (") marks place the numbers; without them the first number is feet and the rest
        /// inches, unless defaultUOM is inch, when all of it is inches. A leading minus (-0' 3") negates the whole.
        /// </summary>
        public string ParseFootInchSixteenthsToInches(string length, string defaultUOM)
        {
            string s = length.Trim();
            if (s.StartsWith("-"))
                return (-double.Parse(ParseFootInchSixteenthsToInches(s.Substring(1), defaultUOM))).ToString();
            double feet = 0;
            int footMark = s.IndexOf('\'');
            if (footMark >= 0)
            {
                feet = ParseNumber(s.Substring(0, footMark));
                s = s.Substring(footMark + 1);
            }
            else if (s.IndexOf('"') < 0 && !string.Equals(defaultUOM, UOM.inch.Name, StringComparison.OrdinalIgnoreCase))
            {
                string[] parts = s.Split((char[])null, 2, StringSplitOptions.RemoveEmptyEntries);
                if (parts.Length > 0 && parts[0].IndexOf('/') < 0)
                {
                    feet = ParseNumber(parts[0]);
                    s = parts.Length > 1 ? parts[1] : string.Empty;
                }
            }
            double inches = 0;
            foreach (string token in s.Replace("\"", " ").Replace("-", " ").Split((char[])null, StringSplitOptions.RemoveEmptyEntries))
            {
                int slash = token.IndexOf('/');
                inches += slash < 0 ? ParseNumber(token)
                    : ParseNumber(token.Substring(0, slash)) / ParseNumber(token.Substring(slash + 1));
            }
            return (feet * 12 + inches).ToString();
        }

        /// <summary>
        /// Formats inches, rounded to the nearest sixteenth, as 5' 3 7/16", or 5' 3" when no
        /// sixteenths remain.
        /// </summary>
        public string FormatInchesToFootInchSixteenths(string inches)
        {
            return FootInchSixteenths(ParseNumber(inches));
        }

        /// <summary>
        /// Formats inches, rounded to the nearest inch, as 5' 3".
        /// </summary>
        public string FormatInchesToFootInch(string inches)
        {
            long inch = (long)Math.Round(ParseNumber(inches), MidpointRounding.AwayFromZero);
            return inch / 12 + "' " + inch % 12 + "\"";
        }

        /// <summary>
        /// A length in millimetres as feet, inches and sixteenths: 1600.2 gives 5' 3".
        /// </summary>
        public string GetLinealFeet(double millimetres)
        {
            return FootInchSixteenths(UnitConversion.GetInstance().Convert(millimetres, UOM.millimeter.Name, UOM.inch.Name));
        }

        private static string FootInchSixteenths(double inches)
        {
            long sixteenths = (long)Math.Round(inches * 16, MidpointRounding.AwayFromZero);
            long feet = sixteenths / 192, inch = sixteenths % 192 / 16, rest = sixteenths % 16;
            return feet + "' " + inch + (rest > 0 ? " " + rest + "/16" : string.Empty) + "\"";
        }

        private static double ParseNumber(string text)
        {
            return double.Parse(text.Trim(), NumberStyles.Float, CultureInfo.CurrentCulture);
        }
    }
}
