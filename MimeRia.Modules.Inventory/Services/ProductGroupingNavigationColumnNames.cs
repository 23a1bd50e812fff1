/*
 * Column names for the product grouping navigation data: display text plus the Key, PKey and FKey
 * columns, each a prototype on one shared SYREVANSharedSupport. The class is internal, so only
 * this assembly can use it. GetInstance creates a new instance per call, and FirstItem and ISFT
 * return the shared first item.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Inventory.Services
{
    internal class ProductGroupingNavigationColumnNames : SYREVANFacadeBase
    {

        /// <summary>
        /// Must precede the prototypes, because static initializers run in textual order and a
        /// later declaration would give them null.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport =
            new SYREVANSharedSupport(typeof(ProductGroupingNavigationColumnNames));

        public static SYREVANPrototype DisplayText =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "DisplayText");

        public static SYREVANPrototype Key =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Key");

        public static SYREVANPrototype PKey =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "PKey");

        public static SYREVANPrototype FKey =
           new SYREVANPrototype(ref pSYREVANSharedSupport, "FKey");

        protected ProductGroupingNavigationColumnNames()
        { }

        public static ProductGroupingNavigationColumnNames GetInstance()
        {
            return (new ProductGroupingNavigationColumnNames());
        }
        public override ISFT FirstItem
        {
            get
            {
                return pSYREVANSharedSupport.FirstItem();
            }
        }
        public static ISFT ISFT
        {
            get
            {
                return pSYREVANSharedSupport.FirstItem();
            }
        }


        public enum Names
        {
            DisplayText,
            Key,
            PKey,
            FKey
        };

        /// <summary>
        /// Here the member names equal the display strings, so "FKey" parses to Names.FKey;
        /// matching is case-sensitive, so "fkey" throws ArgumentException.
        /// </summary>
        public ProductGroupingNavigationColumnNames.Names EnumName(string String)
        {
            return (ProductGroupingNavigationColumnNames.Names)(Enum.Parse(
                  typeof(ProductGroupingNavigationColumnNames.Names), String));
        }
    }
}
