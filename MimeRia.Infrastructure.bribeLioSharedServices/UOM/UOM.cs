using System;
using System.Collections;
using System.Globalization;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Infrastructure.bribeLioSharedServices.UOM
{
    /// <summary>
    /// Units of length and angle; each unit's Tag is its size in millimetres or in degrees.
    /// </summary>
    [Serializable]
    public class UOM : SYREVANFacadeBase
    {
        protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(UOM));

        public static SYREVANPrototype millimeter = new SYREVANPrototype(ref pSYREVANSharedSupport, "millimeter", 1.0);
        public static SYREVANPrototype inch = new SYREVANPrototype(ref pSYREVANSharedSupport, "inch", 25.4);
        public static SYREVANPrototype feet = new SYREVANPrototype(ref pSYREVANSharedSupport, "feet", 304.8);
        public static SYREVANPrototype degrees = new SYREVANPrototype(ref pSYREVANSharedSupport, "degrees", 1.0);
        public static SYREVANPrototype radians = new SYREVANPrototype(ref pSYREVANSharedSupport, "radians", 180 / Math.PI);

        public override ISFT FirstItem
        {
            get { return pSYREVANSharedSupport.FirstItem(); }
        }

        internal static double Size(string unit)
        {
            IEnumerator units = pSYREVANSharedSupport.FirstItem().Enumerator();
            while (units.MoveNext())
            {
                ISFT u = (ISFT)units.Current;
                if (string.Equals(u.Name, unit, StringComparison.OrdinalIgnoreCase))
                    return (double)u.Tag;
            }
            throw new ArgumentException("Unknown unit of measure: " + unit);
        }
    }

    /// <summary>
    /// Converts values between the units of UOM, named by their Name.
    /// </summary>
    public class UnitConversion
    {
        private static readonly UnitConversion instance = new UnitConversion();

        public static UnitConversion GetInstance()
        {
            return instance;
        }

        public double Convert(double value, string fromUnit, string toUnit)
        {
            return value * UOM.Size(fromUnit) / UOM.Size(toUnit);
        }

        /// <summary>
        /// Converts a number written as text; text that is no number, or a unit that UOM lacks,
        /// gives badValue.
        /// </summary>
        public double Convert(string value, string fromUnit, string toUnit, double badValue)
        {
            double number;
            if (!double.TryParse(value, NumberStyles.Float, CultureInfo.CurrentCulture, out number))
                return badValue;
            try
            {
                return Convert(number, fromUnit, toUnit);
            }
            catch (ArgumentException)
            {
                return badValue;
            }
        }
    }
}
