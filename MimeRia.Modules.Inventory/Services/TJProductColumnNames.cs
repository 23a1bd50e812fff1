/*
 * Column name prototypes for TJ product rows (label, product ID and grouping ID), each registered
 * with one shared SYREVANSharedSupport. A Names enum with the same member names lets EnumName map
 * strings to columns; GetInstance, FirstItem and ISFT behave as in the sibling name classes.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Inventory.Services
{
    public class TJProductColumnNames : SYREVANFacadeBase
    {

        /// <summary>
        /// Kept above the prototypes because static initializers run in source order; declared
        /// later, it would be null when they use it.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport =
            new SYREVANSharedSupport(typeof(TJProductColumnNames));

        public static SYREVANPrototype ProductLabel =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Product Label");

        public static SYREVANPrototype ProductID =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "ProductID");

        public static SYREVANPrototype ProductGroupingID =
          new SYREVANPrototype(ref pSYREVANSharedSupport, "ProductGroupingID");
        protected TJProductColumnNames()
        { }

        public static TJProductColumnNames GetInstance()
        {
            return (new TJProductColumnNames());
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
            ProductLabel,
            ProductID,
            ProductGroupingID
        };

        /// <summary>
        /// Member names are parsed, not display text: "ProductLabel" works, while "Product Label"
        /// throws ArgumentException.
        /// </summary>
        public TJProductColumnNames.Names EnumName(string String)
        {
            return (TJProductColumnNames.Names)(Enum.Parse(
                  typeof(TJProductColumnNames.Names), String));
        }
    }
}
