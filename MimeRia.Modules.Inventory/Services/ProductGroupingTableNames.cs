/*
 * Table name prototypes for the product grouping data, all sharing one SYREVANSharedSupport.
 * ProductGrouping is built with a schema-qualified name plus a second text, the others with a
 * single name. GetInstance returns a fresh object, and FirstItem and ISFT both return the shared
 * support's first item.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Inventory.Services
{
    public class ProductGroupingTableNames : SYREVANFacadeBase
    {

        /// <summary>
        /// Has to be declared before the prototypes, since static initializers run in source order
        /// and would otherwise pass null.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport =
            new SYREVANSharedSupport(typeof(ProductGroupingTableNames));

        /// <summary>
        /// Uses the two-string constructor, unlike the other table names here.
        /// </summary>
        public static SYREVANPrototype ProductGrouping =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "dbo.ProductGrouping", "Product Grouping");

        public static SYREVANPrototype TJProduct =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "dbo.TJProduct");

        public static SYREVANPrototype ProductGroupToNonTJProductModelMap =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "ProductGroupToNonTJProductModelMap");

        public static SYREVANPrototype Products =
          new SYREVANPrototype(ref pSYREVANSharedSupport, "Products");
        protected ProductGroupingTableNames()
        { }

        public static ProductGroupingTableNames GetInstance()
        {
            return (new ProductGroupingTableNames());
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


        /// <summary>
        /// EnumName accepts only these three names; any other string, "Products" included, throws
        /// ArgumentException.
        /// </summary>
        public enum Names
        {
            ProductGrouping,
            TJProduct,
            ProductGroupToNonTJProductModelMap
        };

        public ProductGroupingTableNames.Names EnumName(string String)
        {
            return (ProductGroupingTableNames.Names)(Enum.Parse(
                  typeof(ProductGroupingTableNames.Names), String));
        }
    }
}
