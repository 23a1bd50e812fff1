/*
 * Column name prototypes for non-TJ product data, each built on one shared SYREVANSharedSupport,
 * with a Names enum so names can be parsed from strings. Instances come only from GetInstance, and
 * the FirstItem override and the static ISFT both return the shared support's first item.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Inventory.Services
{
    public class NonTJProductColumnNames : SYREVANFacadeBase
    {

        /// <summary>
        /// Must stay above the prototypes: static initializers run in source order, so any
        /// prototype declared before this field would receive null.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport =
            new SYREVANSharedSupport(typeof(NonTJProductColumnNames));

        public static SYREVANPrototype Model =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Model");

        public static SYREVANPrototype ProductGroupingID =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "ProductGroupingID");

        public static SYREVANPrototype SupplierSeries =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Supplier Series");

        public enum Names
        {
            Model,
            ProductGroupingID,
            SupplierSeries,
            Series
        };
        protected NonTJProductColumnNames()
        { }

        public static NonTJProductColumnNames GetInstance()
        {
            return (new NonTJProductColumnNames());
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
        public static SYREVANPrototype Series =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Series");

        /// <summary>
        /// Enum.Parse is case-sensitive and throws ArgumentException for a name that is not listed,
        /// such as "Supplier Series" with its space.
        /// </summary>
        public Names EnumName(string String)
        {
            return (Names)(Enum.Parse(typeof(Names), String));
        }
    }
}
