/*
 * Column name prototypes for product grouping data, all registered against one shared
 * SYREVANSharedSupport. The Names enum repeats the three field names, so EnumName can map a string
 * to a column identifier; GetInstance, FirstItem and ISFT work as in the other name classes.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Inventory.Services
{
    public class ProductGroupingColumnNames : SYREVANFacadeBase
    {

        /// <summary>
        /// Must come before the prototypes; static fields initialize in source order, so placing it
        /// later would hand them null.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport =
            new SYREVANSharedSupport(typeof(ProductGroupingColumnNames));

        public static SYREVANPrototype ProductGrouping =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Product Grouping");

        public static SYREVANPrototype GroupingName =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Group Name");

        public static SYREVANPrototype ProductGroupingID =
           new SYREVANPrototype(ref pSYREVANSharedSupport, "ProductGroupingID");
        protected ProductGroupingColumnNames()
        { }

        public static ProductGroupingColumnNames GetInstance()
        {
            return (new ProductGroupingColumnNames());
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
            ProductGrouping,
            GroupingName,
            ProductGroupingID
        };

        /// <summary>
        /// Parses member names, not display text: "GroupingName" succeeds, while "Group Name"
        /// throws ArgumentException.
        /// </summary>
        public ProductGroupingColumnNames.Names EnumName(string String)
        {
            return (ProductGroupingColumnNames.Names)(Enum.Parse(
                  typeof(ProductGroupingColumnNames.Names), String));
        }
    }
}
