using System;
using System.Globalization;

namespace MimeRia.Infrastructure.bribeLioSharedServices.UOM
{
    public partial class StringDimenConvert
    {
        /// <summary>
        /// A PMD/MLX length "feet inches sixteenths" (e.g. 12 4 8, from 12-4-8) as inches: 148.5; text with
        /// foot or inch marks (7' 3 1/2") is read as ParseFootInchSixteenthsToInches reads it.
        /// </summary>
        public string ParseFootInchSixTeenthsToInches_FromPMD(string length, string defaultUOM)
        {
            if (length.IndexOfAny(new[] { '\'', '"' }) >= 0)
                return ParseFootInchSixteenthsToInches(length, defaultUOM);
            string[] parts = length.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            double inches = 0, scale = 12;
            foreach (string part in parts)
            {
                inches += double.Parse(part, NumberStyles.Float, CultureInfo.CurrentCulture) * scale;
                scale = scale == 12 ? 1 : 1.0 / 16;
            }
            return inches.ToString();
        }
    }
}

namespace MimeRia.Infrastructure.bribeLioSharedServices.UOM
{
    public partial class StringDimenConvert
    {
        /// <summary>A job's length in millimetres as feet, inches and sixteenths.</summary>
        public string GetLinealFeetForJob(double millimetres)
        {
            return GetLinealFeet(millimetres);
        }
    }
}

namespace MimeRia.Infrastructure.bribeLioSharedServices
{
    /// <summary>Names the entity property that a view's control shows and edits.</summary>
    [AttributeUsage(AttributeTargets.Field | AttributeTargets.Property)]
    public class EntityMapperAttribute : Attribute
    {
        private readonly string propertyName;
        public EntityMapperAttribute(string propertyName) { this.propertyName = propertyName; }
        public string PropertyName { get { return propertyName; } }
    }
}
