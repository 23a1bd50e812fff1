/*
 * Column name prototypes for product detail rows, each created on one shared SYREVANSharedSupport:
 * length, stock quantities in plain and feet forms, location, identifiers and version. GetInstance
 * returns a new object on each call, and FirstItem and the static ISFT give the same first item of
 * the shared support. EnumName turns a string into a Names member.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Inventory.Services
{
    public class ProductDetailColumnNames : SYREVANFacadeBase
    {

        /// <summary>
        /// Declared before every prototype because static initializers run in source order; moving
        /// it lower would pass null to any prototype above it.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport =
            new SYREVANSharedSupport(typeof(ProductDetailColumnNames));

        public static SYREVANPrototype Length =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Length");

        public static SYREVANPrototype Description =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Description");

        public static SYREVANPrototype Available =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Available");

        public static SYREVANPrototype Allocated =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Allocated");

        public static SYREVANPrototype InStock =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "In Stock");

        public static SYREVANPrototype Location =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Location");

        public static SYREVANPrototype ProductID =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Product ID");

        public static SYREVANPrototype ProductItemID =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Product ItemI D");

        public static SYREVANPrototype DecimalLength =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Decimal Length");

        public static SYREVANPrototype FeetLengthInStock =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Feet Length In Stock");

        public static SYREVANPrototype FeetLengthAvailable =
            new SYREVANPrototype(ref pSYREVANSharedSupport, "Feet Length Available");

        public static SYREVANPrototype FeetLengthAllocated =
          new SYREVANPrototype(ref pSYREVANSharedSupport, "Feet Length Allocated");

        public static SYREVANPrototype VersionNumber =
           new SYREVANPrototype(ref pSYREVANSharedSupport, "Version Number");

        /// <summary>
        /// Protected, so outside code must go through GetInstance, which creates a new object each
        /// time instead of caching one.
        /// </summary>
        protected ProductDetailColumnNames()
        { }

        public static ProductDetailColumnNames GetInstance()
        {
            return (new ProductDetailColumnNames());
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
        /// EnumName works on these member names, such as "InStock", not on the display texts such
        /// as "In Stock".
        /// </summary>
        public enum Names
        {
            Length,
            Description,
            Available,
            InStock,
            Location,
            ProductID,
            ProductItemID,
            DecimalLength,
            FeetLengthInStock,
            FeetLengthAvailable,
            FeetLengthAllocated
        };

        /// <summary>
        /// Enum.Parse matches case-sensitively and also accepts numeric strings, so "2" yields
        /// Available. A name missing from Names throws ArgumentException, and null throws
        /// ArgumentNullException.
        /// </summary>
        public ProductDetailColumnNames.Names EnumName(string String)
        {
            return (ProductDetailColumnNames.Names)(Enum.Parse(
                  typeof(ProductDetailColumnNames.Names), String));
        }
    }
}
