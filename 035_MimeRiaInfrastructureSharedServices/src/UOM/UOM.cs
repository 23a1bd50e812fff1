using System;
using System.Collections;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Infrastructure.bribeLioSharedServices.UOM
{
    /// <summary>
    /// Units of length; each unit's Tag is its size in millimetres.
    /// </summary>
    [Serializable]
    public class UOM : SYREVANFacadeBase
    {
        protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(UOM));

        public static SYREVANPrototype millimeter = new SYREVANPrototype(ref pSYREVANSharedSupport, "millimeter", 1.0);
        public static SYREVANPrototype inch = new SYREVANPrototype(ref pSYREVANSharedSupport, "inch", 25.4);
        public static SYREVANPrototype feet = new SYREVANPrototype(ref pSYREVANSharedSupport, "feet", 304.8);

        public override ISFT FirstItem
        {
            get { return pSYREVANSharedSupport.FirstItem(); }
        }

        internal static double Millimetres(string unit)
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
            return value * UOM.Millimetres(fromUnit) / UOM.Millimetres(toUnit);
        }
    }
}
